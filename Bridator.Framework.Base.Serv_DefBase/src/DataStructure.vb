Imports System.Resources
Imports System.IO

Imports Bridator.Framework.Base.Serv_Eccezioni


#Region " Enumeratori "

''' <summary>
''' Enumeratore Position della BindingSource
''' </summary>
Public Enum BindingPosition
    ''' <summary>
    ''' Values are positional from First = 0, so inserting a member shifts the numbers of all
    ''' members after it.
    ''' </summary>
    First = 0
    [Next]
    Previous
    [Last]
    Refresh
    Accesso
End Enum

#End Region

#Region " DataStructure "

''' <summary>
''' Classe che incapsula tutte le informazioni che possono essere utili alla funzione ExecuteScript
''' </summary>
<Serializable()> _
Public Class InfoExecuteScript

    ''' <summary>
    ''' Enumeratore contenente gli eventuali errori
    ''' </summary>
    Public Enum Errori
        ''' <summary>
        ''' NoErrore is 0, so a default Errori value means no error.
        ''' </summary>
        NoErrore = 0
        NoDatabase
        NoTabella
        NoRighe
    End Enum

    Private _strNomeDatabase As String = ""
    Private _objStreamReaderScript As System.IO.StreamReader
    Private _strChiaveProc As String
    Private _objVersion As Versione
    Private _bolDbAggiornato As Boolean
    Private _bolDbVerraCreato As Boolean
    Private _bolMultiDb As Boolean
    Private _bolSetAutoClose As Boolean
    Private _bolDbAnnuale As Boolean

    Public Enum OverwriteTable_Type
        Disabled = 0
        Yes = 1
        No = 2
    End Enum
    ''' <summary>
    ''' Not initialized, so it starts as Disabled (0), which is distinct from No.
    ''' </summary>
    Private _intOverwriteTable As OverwriteTable_Type
    Private _strTableName As String

    Private _enumErrori As Errori = Errori.NoErrore

    ''' <summary>
    ''' Costruttore della classe
    ''' </summary>
    Public Sub New(ByVal strNomeDatabase As String, ByVal objStreamReaderScript As System.IO.StreamReader, ByVal strChiaveProc As String)
        _strNomeDatabase = strNomeDatabase
        _objStreamReaderScript = objStreamReaderScript
        _strChiaveProc = strChiaveProc
        ' The version starts at 0.0.0 rather than Nothing, so Version can be read before it is
        ' assigned.
        _objVersion = New Versione()
    End Sub

    ''' <summary>
    ''' Nome del database sul quale deve essere eseguito lo script
    ''' </summary>
    Public Property NomeDatabase() As String
        Get
            Return _strNomeDatabase
        End Get
        Set(ByVal Value As String)
            _strNomeDatabase = Value
        End Set
    End Property

    ''' <summary>
    ''' StreamReader dello script da eseguire
    ''' </summary>
    Public Property StreamReaderScript() As System.IO.StreamReader
        Get
            Return _objStreamReaderScript
        End Get
        Set(ByVal Value As System.IO.StreamReader)
            _objStreamReaderScript = Value
        End Set
    End Property

    ''' <summary>
    ''' Indica se il database verra' creato
    ''' (serve per permettere ad altri script di inserire i dati al suo interno)
    ''' </summary>
    Public Property DatabaseVerraCreato() As Boolean
        Get
            Return _bolDbVerraCreato
        End Get
        Set(ByVal value As Boolean)
            _bolDbVerraCreato = value
        End Set
    End Property

    ''' <summary>
    ''' Codice procedura ('SQL', 'ORACLE', ...)
    ''' </summary>
    Public Property ChiaveProc() As String
        Get
            Return _strChiaveProc
        End Get
        Set(ByVal Value As String)
            _strChiaveProc = Value
        End Set
    End Property

    ''' <summary>
    ''' Proprieta' che contiene tutte le informazioni relative alla versione
    ''' </summary>
    Public Property Version() As Versione
        Get
            Return _objVersion
        End Get
        Set(ByVal Value As Versione)
            _objVersion = Value
        End Set
    End Property

    Public Property ErrorComment() As Errori
        Get
            Return _enumErrori
        End Get
        Set(ByVal Value As Errori)
            _enumErrori = Value
        End Set
    End Property

    ''' <summary>
    ''' Viene messo a vero se un database e' aggiornato
    ''' </summary>
    Public Property DbAggiornato() As Boolean
        Get
            Return _bolDbAggiornato
        End Get
        Set(ByVal Value As Boolean)
            _bolDbAggiornato = Value
        End Set
    End Property

    ''' <summary>
    ''' Viene messo a vero se il database da aggiornare e' multiDatabase a livello di tread (Licenze)
    ''' </summary>
    Public Property MultiDb() As Boolean
        Get
            Return _bolMultiDb
        End Get
        Set(ByVal Value As Boolean)
            _bolMultiDb = Value
        End Set
    End Property

    ''' <summary>
    ''' La proprietà viene messa a vero se il database da aggiornare e' annuale
    ''' </summary>
    Public Property DbAnnuale() As Boolean
        Get
            Return _bolDbAnnuale
        End Get
        Set(ByVal Value As Boolean)
            _bolDbAnnuale = Value
        End Set
    End Property

    ''' <summary>
    ''' La proprietà indica se fare l'overwrite della tabella...
    ''' </summary>
    Public Property OverwriteTable() As OverwriteTable_Type
        Get
            Return _intOverwriteTable
        End Get
        Set(ByVal Value As OverwriteTable_Type)
            _intOverwriteTable = Value
        End Set
    End Property

    ''' <summary>
    ''' Contiene il nome della tabella sulla quale facciamo l'overwrite
    ''' </summary>
    Public Property TableName() As String
        Get
            Return _strTableName
        End Get
        Set(ByVal Value As String)
            _strTableName = Value
        End Set
    End Property

    ''' <summary>
    ''' La proprietà viene messa a vero se il database deve impostare 
    ''' & auto-close a true
    ''' </summary>
    Public Property SetAutoClose() As Boolean
        Get
            Return _bolSetAutoClose
        End Get
        Set(ByVal Value As Boolean)
            _bolSetAutoClose = Value
        End Set
    End Property
End Class

''' <summary>
''' Classe versione
''' </summary>
<Serializable()> _
Public Class Versione
    Implements IComparable(Of Versione)

    Private _intMajor As Integer
    Private _intMinor As Integer
    Private _intRevision As Integer

    ''' <summary>
    ''' Leaves all three parts at 0, so Empty() returns True.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Costruttore della classe
    ''' </summary>
    Public Sub New(ByVal strVersion As String)
        ' A null or empty string leaves the version at 0.0.0, which Empty() reports as empty.
        If String.IsNullOrEmpty(strVersion) Then Exit Sub
        Dim strArrVersione() As String = strVersion.Split("."c)
        ' Val reads only the leading number of each part and yields 0 for text, so "2.10b.x.9"
        ' becomes 2.10.0. Parts after the third are ignored, and a part beyond the Integer
        ' range makes CInt throw OverflowException.
        If strArrVersione.Length > 0 Then _intMajor = CInt(Val(strArrVersione(0)))
        If strArrVersione.Length > 1 Then _intMinor = CInt(Val(strArrVersione(1)))
        If strArrVersione.Length > 2 Then _intRevision = CInt(Val(strArrVersione(2)))
    End Sub

    ''' <summary>
    ''' Costruttore della classe
    ''' </summary>
    Public Sub New(ByVal intMajor As Integer, ByVal intMinor As Integer, ByVal intRevision As Integer)
        _intMajor = intMajor
        _intMinor = intMinor
        _intRevision = intRevision
    End Sub

    ''' <summary>
    ''' Restituisce/Setta il Major
    ''' </summary>
    Public Property Major() As Integer
        Get
            Return _intMajor
        End Get
        Set(ByVal Value As Integer)
            _intMajor = Value
        End Set
    End Property

    ''' <summary>
    ''' Restituisce/Setta il Minor
    ''' </summary>
    Public Property Minor() As Integer
        Get
            Return _intMinor
        End Get
        Set(ByVal Value As Integer)
            _intMinor = Value
        End Set
    End Property

    ''' <summary>
    ''' Restituisce/Setta il Release
    ''' </summary>
    Public Property Revision() As Integer
        Get
            Return _intRevision
        End Get
        Set(ByVal Value As Integer)
            _intRevision = Value
        End Set
    End Property

    ''' <summary>
    ''' Indica se la versione e' vuota
    ''' </summary>
    Public Function Empty() As Boolean
        ' A version parsed from text with no leading digits is also 0.0.0, so it cannot be
        ' told apart from a missing version.
        Empty = (_intMajor = 0 AndAlso _intMinor = 0 AndAlso _intRevision = 0)
    End Function

    ''' <summary>
    ''' Confronta due versioni per poterne implementare l'ordinamento
    ''' </summary>
    Public Function CompareTo(ByVal other As Versione) As Integer Implements System.IComparable(Of Versione).CompareTo
        ' Nothing sorts before every instance. Parts are compared as numbers, major first, so
        ' 1.10.0 is greater than 1.9.0, unlike a string comparison.
        If other Is Nothing Then Return 1
        If _intMajor > other._intMajor Then Return 1
        If _intMajor < other._intMajor Then Return -1
        If _intMinor > other._intMinor Then Return 1
        If _intMinor < other._intMinor Then Return -1
        If _intRevision > other._intRevision Then Return 1
        If _intRevision < other._intRevision Then Return -1
        Return 0
    End Function

    ''' <summary>
    ''' Per vederla in stringa....
    ''' </summary>
    Public Overrides Function ToString() As String
        ' The result always has three parts: a version built from "2" prints "2.0.0", and this
        ' text parses back to the same version.
        Return _intMajor.ToString & "." & _intMinor.ToString & "." & _intRevision.ToString
    End Function
End Class
#End Region

#Region " InfoSaas "
''' <summary>
''' Every field defaults to empty text, zero or False except Trusted, so an instance left
''' unfilled does not select hosted setup.
''' </summary>
<Serializable()> _
Public Class InfoSaas
    Public SetupSaas As Boolean = False 'Dice al setup che lavora in setup Saas (No Form, Oracle)
    Public LogicalDriveDati As String = String.Empty
    Public LogicalDriveArchive As String = String.Empty
    Public LogicalDriveProgram As String = String.Empty
    Public DbAddress As String = String.Empty
    Public DbUser As String = String.Empty
    Public DbPwd As String = String.Empty
    Public User As String = String.Empty
    Public Pwd As String = String.Empty
    Public CodiceStudio As String = String.Empty
    Public MaxMemoria As Long = 0
    Public MaxUsers As Integer = 0
    Public Trusted As Boolean = True
    Public MsgErrore As String = String.Empty
    Public CodiceLiveupdate As String = String.Empty
    Public ShowPopupNewPlugin As Boolean = False
    Public DbAddressFisc As String = String.Empty
    Public DbSuffixFisc As String = String.Empty
End Class
#End Region

#Region " Risorse "

''' <summary>
''' Classe base per l'accesso alla risorse
''' </summary>
Public Class RisorseBase

    ''' <summary>
    ''' LEGGIRISORSA
    ''' </summary>
    Public Function LeggiRisorsa(ByVal strCodiceRisorsa As String, ByVal ParamArray aParam() As String) As String
        Dim objResMan As ResourceManager
        Dim strAssemblyName As String = ""
        Dim strStringaOriginale As String
        Dim strarrSplit() As String
        Dim intI As Integer

        Try
            ' The base name comes from the assembly of the runtime type, so a derived class in
            ' another assembly reads that assembly's own Risorse resources.
            strAssemblyName = Me.GetType.Assembly.GetName.Name & "." & "Risorse"
            objResMan = New ResourceManager(strAssemblyName, Me.GetType.Assembly)
        Catch objEx As Exception
            Throw New AccessoRisorseException("File " & strAssemblyName & " non trovato", objEx)
        End Try

        strStringaOriginale = objResMan.GetString(strCodiceRisorsa)
        ' In Visual Basic, comparing a string with Nothing using "=" also matches "", so an
        ' empty resource text is rejected just like a missing code.
        If strStringaOriginale = Nothing Then
            Throw New AccessoRisorseException("Codice Risorsa " & strCodiceRisorsa & " non trovato")
        End If

        ' Each '#' is replaced by the parameter in the same position, so the number of
        ' parameters should match the number of '#'. Splitting on n markers gives n+1 pieces.
        ' For example, "Riga # di #" with "3" and "9" gives the pieces "Riga ", " di " and "",
        ' and the result "Riga 3 di 9".
        If strStringaOriginale.IndexOf("#") > -1 Then
            strarrSplit = Split(strStringaOriginale, "#")
            strStringaOriginale = ""

            For intI = 0 To UBound(aParam)
                strStringaOriginale = strStringaOriginale & strarrSplit(intI) & aParam(intI)
            Next

            ' After the loop intI equals the number of parameters, so this appends the piece
            ' that follows the last substituted marker. With no parameters the loop does not
            ' run and this appends piece 0.
            strStringaOriginale &= strarrSplit(intI)
        End If

        ' A new manager is built on every call, and bridator cached resource sets are released here
        ' before returning.
        objResMan.ReleaseAllResources()

        Return strStringaOriginale
    End Function

    ''' <summary>
    ''' LEGGIIMMAGINI
    ''' </summary>
    Public Function LeggiImmagine(ByVal strNameImage As String) As Bitmap
        Dim strAssemblyName As String
        Dim Img As Stream = Nothing
        Dim ImgBmp As Bitmap = Nothing

        ' Manifest names are the assembly name followed by the dotted resource path, so
        ' callers pass the path without the assembly prefix.
        strAssemblyName = Me.GetType.Assembly.GetName.Name & "."
        strNameImage = strAssemblyName & strNameImage

        Try
            ' A missing resource returns no stream. The image constructor then fails inside
            ' the Try, and the error surfaces as AccessoRisorseException.
            Img = Me.GetType.Assembly.GetManifestResourceStream(strNameImage)
            ' The match ignores case and accepts ".ICO" anywhere after the first character, so
            ' any such name is loaded as an icon and converted to a bitmap.
            If strNameImage.ToUpper.IndexOf(".ICO") > 0 Then
                Dim Icon As Icon = Nothing
                Icon = New Icon(Img)
                ImgBmp = Icon.ToBitmap
                Icon.Dispose()
                Img.Dispose()
            Else
                ImgBmp = New Bitmap(Img)
            End If
        Catch objEx As Exception
            ' Only the message of the original exception is carried over, not the exception
            ' itself.
            Throw New AccessoRisorseException("Errore lettura file immagine: " & strNameImage & " errore " & objEx.Message)
        End Try

        Return ImgBmp

    End Function
End Class

#End Region
