' Shared helpers that read process-wide switches from AppDomain data, derive database names and
' collations from DbConfig.ReadDbSetting, and query free physical memory through a Windows API
' declaration.
Imports System.Runtime.InteropServices
Imports Bridator.Framework.Base.Serv_DefBase

Public Class Impostazioni
    ''' <summary>
    ''' The private constructor means the class is used only through bridator Shared members.
    ''' </summary>
    Private Sub New()

    End Sub
    ''' <summary>
    ''' A missing AppDomain value means False. A stored value is converted to Boolean with CType.
    ''' </summary>
    Public Shared Function OttimizzaMemoria() As Boolean
        Dim objParam As Object

        objParam = AppDomain.CurrentDomain.GetData("OTTIMIZZA_MEMORIA")
        If objParam Is Nothing Then objParam = False
        Return CType(objParam, Boolean)
    End Function

    ''' <summary>
    ''' Same rule as OttimizzaMemoria, with its own AppDomain key.
    ''' </summary>
    Public Shared Function RegistrazioneMultimediale() As Boolean
        Dim objParam As Object

        objParam = AppDomain.CurrentDomain.GetData("REGISTRAZIONE_MULTIMEDIALE")
        If objParam Is Nothing Then objParam = False
        Return CType(objParam, Boolean)
    End Function

    ''' <summary>
    ''' Reads the settings on each access. A single configured database wins, otherwise the server's
    ''' system database name is returned.
    ''' </summary>
    Public Shared ReadOnly Property NameDBMaster() As String
        Get
            Dim objDb As DbConfig = DbConfig.ReadDbSetting
            If objDb.DbUnico Then
                Return objDb.NomeDbUnico
            Else
                Return SystemDbName()
            End If
        End Get
    End Property

    ''' <summary>
    ''' Each returned collation name ends with a space. An unsupported server type gives an empty
    ''' string.
    ''' </summary>
    Public Shared ReadOnly Property CollationForDB() As String
        Get
            Dim objDbConfig As DbConfig = DbConfig.ReadDbSetting()
            Select Case objDbConfig.TipoSql
                Case DbConfig.enSupportedSql.MySql
                    Return "latin1_general_ci "
                Case DbConfig.enSupportedSql.Postgree
                    Return "Italian_Italy.1252 "
                Case DbConfig.enSupportedSql.SqlServer
                    Return "Latin1_General_CI_AS "
            End Select
            Return ""
        End Get
    End Property

    Public Shared Function GetPhysMemAvailable() As Long
        Dim objMemory As mdlDeclareApi.MEMORYSTATUSEX
        Dim intRet As Integer

        ' dwLength has to hold the structure size before GlobalMemoryStatusEx is called.
        objMemory.dwLength = Marshal.SizeOf(objMemory)
        intRet = mdlDeclareApi.GlobalMemoryStatusEx(objMemory)

        Dim intValue As ULong = objMemory.ullAvailPhys
        ' Convert.ToInt64 throws OverflowException if the unsigned value exceeds Long.MaxValue.
        Return Convert.ToInt64(intValue)
    End Function
    ''' <summary>
    ''' Returns the built-in database of each supported server, and an empty string for any other
    ''' type.
    ''' </summary>
    Public Shared Function SystemDbName() As String
        Dim objdb As DbConfig = DbConfig.ReadDbSetting
        Select Case objdb.TipoSql
            Case DbConfig.enSupportedSql.SqlServer
                Return "master"
            Case DbConfig.enSupportedSql.Postgree
                Return "postgres"
            Case DbConfig.enSupportedSql.MySql
                Return "mysql"
            Case Else
                Return ""
        End Select
    End Function
End Class
