' Holds the application codes as constants and offers static helpers around them, since the
' private constructor stops anyone creating an instance. NomeApplicativo turns a code into its
' display name and NumeroApplicativo turns it into a number. IsNorravan recognises the SD_ group
' of codes, and NomeDBSqlFiscali builds a database name from a prefix and a year. VersioneCorretta
' reads the first line of a file, takes the release text after "Rel." and passes it to
' ConfrontaLgo. It then checks the outcome against the requested EnumTipoConf. Option Strict Off
' is relied on where one-character strings such as "-", "." and "0" are passed as Char arguments
' to TrimEnd, Split and PadLeft.
Option Strict Off

Imports System.Runtime.InteropServices
Imports System.Management
Imports Microsoft.Win32
Imports Bridator.Framework.Base.Serv_DefBase

Public Class ProcedureVB6

#Region "Func. di import/export"

#Region "Enums"
    ''' <summary>
    ''' Outcome of ConfrontaLgo, read as where its second argument stands relative to the first:
    ''' Minore means the second version is lower and Maggiore means it is higher. VersioneCorretta
    ''' keeps NonDeterminabile when the file is missing or has no usable "Rel." marker.
    ''' </summary>
    Public Enum EnumRisultatoConf
        NonDeterminabile = -1
        Uguale = 0
        Minore = 1
        Maggiore = 2
    End Enum

    ''' <summary>
    ''' Condition that VersioneCorretta tests against a ConfrontaLgo outcome. The first three values
    ''' share their numbers with EnumRisultatoConf, but they are matched by name in a Select Case,
    ''' never by casting one enum to the other.
    ''' </summary>
    Public Enum EnumTipoConf
        Uguale = 0
        Minore = 1
        Maggiore = 2
        MinoreUguale = 3
        MaggioreUguale = 4
        ''' <summary>
        ''' Succeeds for both Minore and Maggiore, but still fails when the version could not be
        ''' read, because VersioneCorretta checks NonDeterminabile first.
        ''' </summary>
        Diversa = 5
    End Enum
#End Region

#Region "Const"

    ''' <summary>
    ''' Lookups go by these values, not by the constant names, and some of them differ: _strCIA
    ''' holds "CCI" and _strCTB holds "FACTOTUM". NomeApplicativo and NumeroApplicativo compare the
    ''' incoming code against these exact strings.
    ''' </summary>
    Private Const _str730 As String = "730"
    Private Const _str740 As String = "740"
    Private Const _str750 As String = "750"
    Private Const _str760 As String = "760"
    Private Const _str770 As String = "770"
    Private Const _strBIL As String = "BIL"
    Private Const _strCIA As String = "CCI"
    Private Const _strCPR As String = "CPR"
    Private Const _strCND As String = "CND"
    Private Const _strCTB As String = "FACTOTUM"
    Private Const _strF24 As String = "F24"
    Private Const _strGUC As String = "GUC"
    Private Const _strICI As String = "ICI"
    Private Const _strIMP As String = "IMP"
    Private Const _strISE As String = "ISEEEV10"
    Private Const _strIDB As String = "ITALDB"
    Private Const _strIDC As String = "ITALDOC"
    Private Const _strPAGHE As String = "PAGHE"
    Private Const _strPAGHEREVOL As String = "LEPAGHEREVOL"
    Private Const _strIVA As String = "IVA"
    Private Const _strOMN As String = "OMN"
    Private Const _strSTS As String = "STUDI"
    Private Const _strTOK As String = "TOKCS"
    Private Const _strECDONLINE As String = "ECONLINE"
    Private Const _strUTE As String = "GUTE"
    Private Const _strCONTRA As String = "CON_TRA"
    Private Const _strELENCOCF As String = "ECF"
    Private Const _strCOMCORRISP As String = "COC"
    Private Const _strDETRA As String = "DETRA"
    Private Const _strRED As String = "RED"
    Private Const _strPREP As String = "PREP0809"
    Private Const _strISTIRAP As String = "ISTIRAP"
    Private Const _strCOMALBO As String = "COMALBO"
    Private Const _strTOKEV As String = "TOK"
    Private Const _strCCIAACU As String = "CCIAACU"
    Private Const _strRED2010 As String = "RED2010"
    Private Const _strMAILOK As String = "MOK"
    Private Const _strIMU As String = "IMU"
    Private Const _strREDD As String = "REDD"
    Private Const _strCER As String = "CER"
    ''' <summary>
    ''' Begins with SD_ like the constants below, but IsNorravan does not list it, so IsNorravan
    ''' returns False for it.
    ''' </summary>
    Private Const _strACCRESCO As String = "SD_ACCRIMPR"
    Private Const _strISA As String = "ISA"
    ''' <summary>
    ''' Exposed through PrefixNameDB. NomeDBSqlFiscali appends "-" and the year to a prefix like
    ''' this one.
    ''' </summary>
    Private Const _strPREFIX_DB_FISCALI As String = "BNSTUDIO"

    Private Const _strGLOBAL As String = "SD_GLOBAL"
    Private Const _strPCH4 As String = "SD_CONTAB"
    Private Const _strABI4 As String = "SD_ABI4"
    Private Const _strGS4 As String = "SD_GESTSTUDIO"
    Private Const _strGEP4 As String = "SD_PAGHE"
    Private Const _strFM4 As String = "SD_FM4"
    Private Const _strUTILSIS As String = "SD_UTILITY"
    Private Const _strTELSIS As String = "SD_TELEMATICO"

#End Region

    ''' <summary>
    ''' Every member is Shared, so the private constructor leaves no way to create an instance from
    ''' outside.
    ''' </summary>
    Private Sub New()
    End Sub

#Region "Properties"

    ''' <summary>
    ''' These properties expose the codes that NomeApplicativo and NumeroApplicativo match on.
    ''' The SD4 codes further down are the ones IsNorravan accepts.
    ''' </summary>
    Public Shared ReadOnly Property IdF24() As String
        Get
            IdF24 = _strF24
        End Get
    End Property

    Public Shared ReadOnly Property IdOmnibus() As String
        Get
            IdOmnibus = _strOMN
        End Get
    End Property

    Public Shared ReadOnly Property IdBilancioCEE() As String
        Get
            IdBilancioCEE = _strBIL
        End Get
    End Property

    Public Shared ReadOnly Property Id730() As String
        Get
            Id730 = _str730
        End Get
    End Property

    Public Shared ReadOnly Property IdUnicoPF() As String
        Get
            IdUnicoPF = _str740
        End Get
    End Property

    Public Shared ReadOnly Property IdUnicoSP() As String
        Get
            IdUnicoSP = _str750
        End Get
    End Property

    Public Shared ReadOnly Property IdUnicoSC() As String
        Get
            IdUnicoSC = _str760
        End Get
    End Property

    Public Shared ReadOnly Property Id770() As String
        Get
            Id770 = _str770
        End Get
    End Property

    Public Shared ReadOnly Property IdGUC() As String
        Get
            IdGUC = _strGUC
        End Get
    End Property

    Public Shared ReadOnly Property IdICI() As String
        Get
            IdICI = _strICI
        End Get
    End Property

    Public Shared ReadOnly Property IdCalcoloImposte() As String
        Get
            IdCalcoloImposte = _strIMP
        End Get
    End Property

    Public Shared ReadOnly Property IdIVA() As String
        Get
            IdIVA = _strIVA
        End Get
    End Property

    Public Shared ReadOnly Property IdStudiDiSettore() As String
        Get
            IdStudiDiSettore = _strSTS
        End Get
    End Property

    Public Shared ReadOnly Property IdTuttoOK() As String
        Get
            IdTuttoOK = _strTOK
        End Get
    End Property

    Public Shared ReadOnly Property IdEcdOnline() As String
        Get
            IdEcdOnline = _strECDONLINE
        End Get
    End Property

    Public Shared ReadOnly Property IdCCIAA() As String
        Get
            IdCCIAA = _strCIA
        End Get
    End Property

    Public Shared ReadOnly Property IdCondono() As String
        Get
            IdCondono = _strCND
        End Get
    End Property

    Public Shared ReadOnly Property IdConcordato() As String
        Get
            IdConcordato = _strCPR
        End Get
    End Property

    Public Shared ReadOnly Property IdContabilita() As String
        Get
            IdContabilita = _strCTB
        End Get
    End Property

    Public Shared ReadOnly Property IdISEE() As String
        Get
            IdISEE = _strISE
        End Get
    End Property

    Public Shared ReadOnly Property IdItalDB() As String
        Get
            IdItalDB = _strIDB
        End Get
    End Property

    Public Shared ReadOnly Property IdItalDoc() As String
        Get
            IdItalDoc = _strIDC
        End Get
    End Property

    Public Shared ReadOnly Property IdGestioneUtenti() As String
        Get
            IdGestioneUtenti = _strUTE
        End Get
    End Property

    Public Shared ReadOnly Property IdPaghe() As String
        Get
            IdPaghe = _strPAGHE
        End Get
    End Property

    Public Shared ReadOnly Property IdPagheRevol() As String
        Get
            IdPagheRevol = _strPAGHEREVOL
        End Get
    End Property

    Public Shared ReadOnly Property IdElencoCliFor() As String
        Get
            IdElencoCliFor = _strELENCOCF
        End Get
    End Property

    Public Shared ReadOnly Property IdComunicazioneCorrispettivi() As String
        Get
            IdComunicazioneCorrispettivi = _strCOMCORRISP
        End Get
    End Property

    Public Shared ReadOnly Property IdDETRA() As String
        Get
            IdDETRA = _strDETRA
        End Get
    End Property

    Public Shared ReadOnly Property IdRED() As String
        Get
            IdRED = _strRED
        End Get
    End Property

    Public Shared ReadOnly Property IdPREP() As String
        Get
            IdPREP = _strPREP
        End Get
    End Property

    Public Shared ReadOnly Property IdISTIRAP() As String
        Get
            IdISTIRAP = _strISTIRAP
        End Get
    End Property

    Public Shared ReadOnly Property IdCOMALBO() As String
        Get
            IdCOMALBO = _strCOMALBO
        End Get
    End Property

    Public Shared ReadOnly Property IdTOKEV() As String
        Get
            IdTOKEV = _strTOKEV
        End Get
    End Property

    Public Shared ReadOnly Property IdCCIAACU() As String
        Get
            IdCCIAACU = _strCCIAACU
        End Get
    End Property

    Public Shared ReadOnly Property IdRED2010() As String
        Get
            IdRED2010 = _strRED2010
        End Get
    End Property

    Public Shared ReadOnly Property IdMailOK() As String
        Get
            IdMailOK = _strMAILOK
        End Get
    End Property

    Public Shared ReadOnly Property IdConsolidatoTrasparenza() As String
        Get
            IdConsolidatoTrasparenza = _strCONTRA
        End Get
    End Property

    Public Shared ReadOnly Property IdIMU() As String
        Get
            IdIMU = _strIMU
        End Get
    End Property

    Public Shared ReadOnly Property IdRedditometro() As String
        Get
            IdRedditometro = _strREDD
        End Get
    End Property

    Public Shared ReadOnly Property IdCER() As String
        Get
            IdCER = _strCER
        End Get
    End Property

    Public Shared ReadOnly Property IdAccresco() As String
        Get
            IdAccresco = _strACCRESCO
        End Get
    End Property

    Public Shared ReadOnly Property IdISA() As String
        Get
            IdISA = _strISA
        End Get
    End Property

    Public Shared ReadOnly Property PrefixNameDB() As String
        Get
            PrefixNameDB = _strPREFIX_DB_FISCALI
        End Get
    End Property

    '--------------------------------------------
    '--------------------------------------------
    '--- SD4
    '--------------------------------------------
    '--------------------------------------------
    Public Shared ReadOnly Property IdGlobal() As String
        Get
            Return _strGLOBAL
        End Get
    End Property
    Public Shared ReadOnly Property IdPCH4() As String
        Get
            Return _strPCH4
        End Get
    End Property
    Public Shared ReadOnly Property IdGS4() As String
        Get
            Return _strGS4
        End Get
    End Property
    Public Shared ReadOnly Property IdABI4() As String
        Get
            Return _strABI4
        End Get
    End Property
    Public Shared ReadOnly Property IdGEP4() As String
        Get
            Return _strGEP4
        End Get
    End Property
    Public Shared ReadOnly Property IdFM4() As String
        Get
            Return _strFM4
        End Get
    End Property
    Public Shared ReadOnly Property IdUtilSis() As String
        Get
            Return _strUTILSIS
        End Get
    End Property
    Public Shared ReadOnly Property IdTellSis() As String
        Get
            Return _strTELSIS
        End Get
    End Property

#End Region

#Region " PROGETTO "

#Region " NORRAVAN "

    ''' <summary>
    ''' Returns True for exactly the eight SD_ constants below and False for every other string,
    ''' including codes from the first group.
    ''' </summary>
    Public Shared Function IsNorravan(ByVal pKey As String) As Boolean
        Dim mRet As Boolean = False
        ' Upper-casing makes the match case-insensitive, because all eight constants are upper
        ' case: "sd_contab" returns True. A Nothing key makes ToUpper throw instead of returning
        ' False.
        Dim mKey As String = pKey.ToUpper
        Select Case mKey
            Case _strGLOBAL
                mRet = True
            Case _strPCH4
                mRet = True
            Case _strGS4
                mRet = True
            Case _strABI4
                mRet = True
            Case _strGEP4
                mRet = True
            Case _strFM4
                mRet = True
            Case _strUTILSIS
                mRet = True
            Case _strTELSIS
                mRet = True
            Case Else
                mRet = False
        End Select
        Return mRet
    End Function

#End Region

#End Region

#Region " NOMI DEI DB e DEGLI APPLICATIVI "

    ''' <summary>
    ''' Builds "&lt;prefix&gt;-&lt;year&gt;", or just the prefix when the year is left out.
    ''' </summary>
    Public Shared Function NomeDBSqlFiscali(ByVal strPrefixNameDB As String, Optional ByVal strAnno As String = "") As String
        NomeDBSqlFiscali = ""
        ' The prefix becomes part of the format string, so a brace inside it would be read as a
        ' format item. For "BNSTUDIO" with "2019" the result is "BNSTUDIO-2019". With the default
        ' "" the result is first "BNSTUDIO-", and TrimEnd then strips the dash. TrimEnd removes
        ' every trailing dash, including any that end the year or the prefix.
        NomeDBSqlFiscali = String.Format(strPrefixNameDB & "-{0}", strAnno).TrimEnd("-")
    End Function

    ''' <summary>
    ''' Returns the display name for a code from the first group. It returns "" for any other code,
    ''' the SD_ ones included. Most names that take a year append it unconditionally.
    ''' </summary>
    Public Shared Function NomeApplicativo(ByVal strIdApplicativo As String, ByVal strAnno As String) As String
        Dim APLC As String = ""
        Select Case strIdApplicativo
            Case _strF24
                APLC = "F24 - F23 e Comunicazioni IVA"
            Case _strOMN
                APLC = "Omnibus"
            Case _strBIL
                APLC = "Bilancio"
            Case _str730
                ' The space is added even when strAnno is empty, so ("730", "") gives "730 " with
                ' a trailing space. The other year-bearing names behave the same way.
                APLC = "730 " & strAnno
            Case _str740
                APLC = "Unico PF " & strAnno
            Case _str750
                APLC = "Unico SP " & strAnno
            Case _str760
                APLC = "Unico SC " & strAnno
            Case _str770
                APLC = "770 " & strAnno
            Case _strGUC
                APLC = "G.U.C. " & strAnno
            Case _strICI
                APLC = "ICI " & strAnno
            Case _strIMP
                APLC = "Calcolo Imposte " & strAnno
            Case _strIVA
                APLC = "IVA " & strAnno
            Case _strSTS
                APLC = "Studi di settore " & strAnno
            Case _strTOK
                APLC = "TuttOk C. S."
            Case _strTOKEV
                APLC = "TuttOk"
                ' Only this entry skips the year when it is empty: ("TOK", "2021") gives "TuttOk
                ' (2021)", while ("TOK", "") gives "TuttOk".
                If strAnno <> "" Then
                    APLC = APLC & " (" & strAnno & ")"
                End If
            Case _strECDONLINE
                APLC = "Conservazione Digitale Online"
            Case _strCIA
                APLC = "C.C.I.A.A. - Ufficio IVA"
            Case _strCCIAACU
                APLC = "C.C.I.A.A. - Com. Unica"
            Case _strCND
                APLC = "Condono " & strAnno
            Case _strCPR
                APLC = "Concordato Preventivo " & strAnno
            Case _strCTB
                APLC = "Contabilità"
            Case _strISE
                APLC = "ISEE"
            Case _strIDB
                APLC = "Banca Dati"
            Case _strIDC
                APLC = "ItalDoc"
            Case _strUTE
                APLC = "Gestione Utenti"
            Case _strCONTRA
                APLC = "Consolidato nazionale e Trasparenza"
            Case _strELENCOCF
                APLC = "Elenco Clienti/Fornitori " & strAnno
            Case _strCOMCORRISP
                APLC = "Comunicazione Corrispettivi"
            Case _strDETRA
                ' DETRA and RED use the code itself as the display name, and they ignore strAnno.
                APLC = _strDETRA
            Case _strRED
                APLC = _strRED
            Case _strPREP
                APLC = "Prepara Oneri/Fam. 2008 2009"
            Case _strISTIRAP
                APLC = "Istanza di rimborso IRAP"
            Case _strCOMALBO
                APLC = "Comunicazione Dati ALBO"
            Case _strRED2010
                APLC = "RED 2010"
            Case _strMAILOK
                APLC = "Gestore di posta"
            Case _strIMU
                APLC = "IMU " & strAnno
            Case _strREDD
                APLC = "Redditometro"
            Case _strCER
                APLC = "Certificazione Unica " & strAnno
            Case _strISA
                APLC = "Indici semplificati di affidabilità fiscale " & strAnno
        End Select
        NomeApplicativo = APLC
    End Function

    ''' <summary>
    ''' Returns True when the release recorded in strFileLGO satisfies TipoConfronto with respect to
    ''' strVersione. A missing file, a first line without "Rel.", or "Rel." at the very start of the
    ''' line all give False, whatever TipoConfronto is.
    ''' </summary>
    Public Shared Function VersioneCorretta(ByVal strFileLGO As String, ByVal strVersione As String, ByVal TipoConfronto As EnumTipoConf) As Boolean
        Dim mFileLGO As Integer
        Dim mPosizione As Integer
        Dim mVersione As String
        Dim mRis As EnumRisultatoConf = EnumRisultatoConf.NonDeterminabile
        ' Dir returns an empty string when no file matches the path, and that leaves mRis at
        ' NonDeterminabile.
        If Dir(strFileLGO) <> "" Then
            mFileLGO = FreeFile()
            FileOpen(mFileLGO, strFileLGO, OpenMode.Input, OpenAccess.Default, OpenShare.Default)
            Try
                ' Only the first line is read. If the file is empty, LineInput throws; the Finally
                ' still closes the handle, and the exception reaches the caller.
                mVersione = LineInput(mFileLGO)
            Finally
                FileClose(mFileLGO)
            End Try

            ' InStr is 1-based and returns 0 when the marker is absent.
            mPosizione = InStr(mVersione, "Rel.")
            If mPosizione > 0 Then
                ' Index mPosizione + 4 skips "Rel." plus one more character, normally a space. For
                ' "Prog Rel. 2.1.3", InStr gives 6 and Substring(10) leaves "2.1.3". Without that
                ' space, the first character of the version would be lost.
                mVersione = mVersione.Substring(mPosizione + 4).Trim()
                ' A line that begins with "Rel." has mPosizione = 1, so no comparison is made and
                ' the result stays undetermined.
                If mPosizione > 1 Then
                    ' The required version goes first and the file's version second, so Minore
                    ' means the installed release is lower than strVersione.
                    mRis = ConfrontaLgo(strVersione, mVersione)
                End If
            End If
        End If
        VersioneCorretta = True
        If mRis = EnumRisultatoConf.NonDeterminabile Then
            VersioneCorretta = False
        Else
            ' Example: strVersione "2.1" with a file release of "2.0.5" gives Minore. That
            ' satisfies Minore, MinoreUguale and Diversa, and fails the other three conditions.
            Select Case TipoConfronto
                Case EnumTipoConf.Uguale ' la versione deve essere la stessa
                    VersioneCorretta = (mRis = EnumRisultatoConf.Uguale)
                Case EnumTipoConf.Diversa ' la versione deve essere diversa
                    VersioneCorretta = (mRis <> EnumRisultatoConf.Uguale)
                Case EnumTipoConf.Minore ' la versione deve essere minore
                    VersioneCorretta = (mRis = EnumRisultatoConf.Minore)
                Case EnumTipoConf.MinoreUguale ' la versione deve essere minore o uguale
                    VersioneCorretta = (mRis = EnumRisultatoConf.Minore) Or (mRis = EnumRisultatoConf.Uguale)
                Case EnumTipoConf.Maggiore ' la versione deve essere maggiore
                    VersioneCorretta = (mRis = EnumRisultatoConf.Maggiore)
                Case EnumTipoConf.MaggioreUguale ' la versione deve essere maggiore o uguale
                    VersioneCorretta = (mRis = EnumRisultatoConf.Maggiore) Or (mRis = EnumRisultatoConf.Uguale)
            End Select
        End If
    End Function

    ''' <summary>
    ''' Compares two dotted versions part by part and reports where strLgo2 stands relative to
    ''' strLgo1. Uguale means every part matches.
    ''' </summary>
    Public Shared Function ConfrontaLgo(ByVal strLgo1 As String, ByVal strLgo2 As String) As EnumRisultatoConf
        Dim mArrLgo1(4) As String
        Dim mArrLgo2(4) As String
        For i As Integer = 0 To 4
            mArrLgo1(i) = "0"
            mArrLgo2(i) = "0"
        Next
        ' Split keeps empty parts, so "2..1" yields an empty middle part, which pads to "00000"
        ' and compares like 0. A Nothing argument makes Trim throw.
        Dim mStrArr1() As String = strLgo1.Trim().Split(".")
        Dim mStrArr2() As String = strLgo2.Trim().Split(".")

        Dim mPos1 As Integer = -1
        If Not mStrArr1 Is Nothing Then
            mPos1 = mStrArr1.Length - 1
        End If
        Dim mPos2 As Integer = -1
        If Not mStrArr2 Is Nothing Then
            mPos2 = mStrArr2.Length - 1
        End If

        Dim mCol As Integer
        Dim mResult As EnumRisultatoConf = EnumRisultatoConf.NonDeterminabile
        If mPos1 > -1 AndAlso mPos2 > -1 Then

            For mCol = 0 To mPos1
                mArrLgo1(mCol) = mStrArr1(mCol)
            Next

            For mCol = 0 To mPos2
                mArrLgo2(mCol) = mStrArr2(mCol)
            Next

            mResult = EnumRisultatoConf.Uguale

            ' Scans left to right, and the first part that differs decides the result.
            For mCol = 0 To 4
                ' Left-padding to five characters makes the string comparison follow numeric order
                ' for parts of up to five digits. "1.10" against "1.9" compares "00010" with
                ' "00009", so the first version is the larger one. Parts longer than five digits
                ' are not padded and are compared as text.
                If mArrLgo1(mCol).PadLeft(5, "0") > mArrLgo2(mCol).PadLeft(5, "0") Then
                    ' The first version being larger means the second is lower, hence Minore
                    ' rather than Maggiore.
                    mResult = EnumRisultatoConf.Minore
                    Exit For
                ElseIf mArrLgo1(mCol).PadLeft(5, "0") < mArrLgo2(mCol).PadLeft(5, "0") Then
                    mResult = EnumRisultatoConf.Maggiore
                    Exit For
                End If
            Next

        End If

        mStrArr1 = Nothing
        mStrArr2 = Nothing
        mArrLgo1 = Nothing
        mArrLgo2 = Nothing

        ConfrontaLgo = mResult
    End Function

    ''' <summary>
    ''' Maps a program code to bridator internal number, or 99 for any code not listed. The match is
    ''' case-sensitive.
    ''' </summary>
    Public Shared Function NumeroApplicativo(ByVal strProgramExtension As String) As Integer
        ' Several codes share a number: IVA and BIL both give 55, and CER and CCI both give 56. A
        ' number therefore cannot be mapped back to a single code.
        Select Case strProgramExtension
            Case _str730
                NumeroApplicativo = 50
            Case _str740
                NumeroApplicativo = 51
            Case _str750
                NumeroApplicativo = 52
            Case _str760
                NumeroApplicativo = 53
            Case _str770
                NumeroApplicativo = 54
            Case _strCER
                NumeroApplicativo = 56
            Case _strIMP
                NumeroApplicativo = 57
            Case _strIMU
                NumeroApplicativo = 58
            Case _strISA
                NumeroApplicativo = 59
            Case _strIVA
                NumeroApplicativo = 55
            Case _strBIL
                NumeroApplicativo = 55
            Case _strCIA
                NumeroApplicativo = 56
            Case _strF24
                NumeroApplicativo = 60
            Case Else
                NumeroApplicativo = 99
        End Select
    End Function

#End Region

#End Region

End Class
