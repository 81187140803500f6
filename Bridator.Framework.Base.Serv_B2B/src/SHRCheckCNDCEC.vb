Imports RALNELIA.B2B.Library.InvoicingBaseTypes
Imports System.StringComparison

Friend Class SHRCheckCNDCEC

    Const _strITALMENU_FILENAME As String = "Bridator.ItalMenu.Base.Pres_ItalMenu.exe"
    ''' <summary>
    ''' Fixed code and text that callers can report when access is refused.
    ''' </summary>
    Friend Shared ReadOnly Property ErrorCode As String
        Get
            Return "OTP FAILED"
        End Get
    End Property
    Friend Shared ReadOnly Property ErrorDescription As String
        Get
            Return "Accesso non consentito: licenza limitata"
        End Get
    End Property

    ''' <summary>
    ''' Matches the end of the running executable's full path against the constant file name,
    ''' ignoring case.
    ''' </summary>
    Friend Shared Function IsItalMenuProcess() As Boolean
        Return System.Diagnostics.Process.GetCurrentProcess.MainModule.FileName.EndsWith(_strITALMENU_FILENAME, OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' Returns True only when running inside that executable, a token is obtained and the
    ''' enablement check succeeds with a True value. Every exception is swallowed and yields False.
    ''' </summary>
    Friend Shared Function Abilitazione(ByVal strConfigFileName As String,
                                        ByVal strUsername As String,
                                        ByVal strPassword As String) As Boolean
        Dim objToken As ResponseAPI_Type(Of String)
        Dim objRisposta As ResponseAPI_Type(Of Boolean)
        Dim ret As Boolean = False

        Try
            If Not IsItalMenuProcess() Then Return False

            Dim obj As New CensimentoB2B(strConfigFileName)
            objToken = obj.GetToken(strUsername, strPassword)
            If objToken.success Then
                objRisposta = obj.CheckAbilitazioneCNDCEC(objToken.Data)
                If objRisposta.success Then
                    ret = objRisposta.Data
                End If
            End If
        Catch ex As Exception
        End Try
        Return ret

    End Function

End Class
