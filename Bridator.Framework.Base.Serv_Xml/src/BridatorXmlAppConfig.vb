Imports Bridator.Framework.Base.Serv_Risorse
Imports Bridator.Framework.Base.Serv_DefBase
Imports Bridator.Framework.Base.Serv_Messaggi
Imports Bridator.Framework.Base.Serv_Eccezioni

''' <summary>
''' Holds only shared members. The private constructor stops callers from creating instances, so
''' the override below is shared by every caller in the AppDomain.
''' </summary>
Public Class BridatorXmlAppConfig

    Private Sub New()
        ' inibisco la creazione dela classe e dei metodi
    End Sub

    ''' <summary>
    ''' An empty string means no override. GetDominioConfig only substitutes when this differs
    ''' from String.Empty.
    ''' </summary>
    Private Shared _strConfigFileInteropUpdDb As String = String.Empty
#Region "Proprietà"
    ''' <summary>
    ''' File di configurazione da utilizzare con interop
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Property ConfigFileInteropUpdDb() As String
        Get
            Return _strConfigFileInteropUpdDb
        End Get
        Set(ByVal Value As String)
            _strConfigFileInteropUpdDb = Value
        End Set
    End Property
#End Region

    Public Shared Sub SetDominioConfig(ByVal objDominio As AppDomain, ByVal strConfigFile As String)
        ' Writes the same domain data slot that GetDominioConfig reads, so later reads through
        ' this class use the new path.
        objDominio.SetData("APP_CONFIG_FILE", strConfigFile)
        ' Mono legge "APP_CONFIG_FILE" sempre da AppDomainSetup.ConfigurationFile del dominio: lo
        ' si aggiorna li', altrimenti SetData non avrebbe effetto.
        Dim objSetup As Reflection.PropertyInfo = GetType(AppDomain).GetProperty("SetupInformationNoCopy", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        If objSetup IsNot Nothing Then CType(objSetup.GetValue(objDominio), AppDomainSetup).ConfigurationFile = strConfigFile
    End Sub

    Public Shared Function GetDominioConfig(ByVal objDominio As AppDomain) As String
        Dim strFileConfigurazione As String

        ' GetData returns Nothing when the slot was never set, and _LeggiAppConfig turns that
        ' into an exception.
        strFileConfigurazione = DirectCast(objDominio.GetData("APP_CONFIG_FILE"), String)

        '-- nel caso calo almeno un interop carico forzatamente la configurazione dell' UPD (definito da updadd)
        If _strConfigFileInteropUpdDb <> String.Empty Then
            ' ToUpper makes the match ignore case, so only a host whose configuration file is
            ' the VB6 IDE's own vb6.exe.config is redirected to the override.
            If strFileConfigurazione IsNot Nothing AndAlso strFileConfigurazione.ToUpper.EndsWith("\MICROSOFT VISUAL STUDIO\VB98\VB6.EXE.CONFIG") Then
                strFileConfigurazione = _strConfigFileInteropUpdDb
            End If
        End If

        Return strFileConfigurazione
    End Function

#Region "Lettura"

    ''' <summary>
    ''' restituisce il valore letto da una key dell' app.config dell' appdomain attuale
    ''' </summary>
    ''' <param name="strChiave">chiave da leggere</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overloads Shared Function LeggiAppConfig(ByVal strChiave As String) As String
        Return _LeggiAppConfig(strChiave)
    End Function

    ''' <summary>
    ''' restituisce il valore letto da una key dell' app.config dell' appdomain attuale
    ''' </summary>
    ''' <param name="strChiave">chiave da leggere</param>
    ''' <param name="strSezione">sezione da esplorare</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overloads Shared Function LeggiAppConfig(ByVal strChiave As String, ByVal strSezione As String) As String
        Return _LeggiAppConfig(strChiave, strSezione)
    End Function

    ''' <summary>
    ''' restituisce il valore letto da una key dell' app.config dell' appdomain passato
    ''' </summary>
    ''' <param name="strChiave">chiave da leggere</param>
    ''' <param name="objDominio">appdomain a cui fare riferimento</param>
    ''' <returns>valore associato alla chiave</returns>
    ''' <remarks></remarks>
    Public Overloads Shared Function LeggiAppConfig(ByVal strChiave As String, ByVal objDominio As AppDomain) As String
        Return _LeggiAppConfig(strChiave, , objDominio)
    End Function

    ''' <summary>
    ''' restituisce il valore letto da una key dell' app.config dell' appdomain passato
    ''' </summary>
    ''' <param name="strChiave">chiave da leggere</param>
    ''' <param name="strSezione">sezione da esplorare</param>
    ''' <param name="objDominio">appdomain a cui fare riferimento</param>
    ''' <returns>valore associato alla chiave</returns>
    ''' <remarks></remarks>
    Public Overloads Shared Function LeggiAppConfig(ByVal strChiave As String, ByVal strSezione As String, ByVal objDominio As AppDomain) As String
        Return _LeggiAppConfig(strChiave, strSezione, objDominio)
    End Function

    ''' <summary>
    ''' Each call builds a new reader, but CaricaFile reuses the text cached under the file
    ''' path, so repeated reads do not touch the disk.
    ''' </summary>
    Private Shared Function _LeggiAppConfig( _
            ByVal strChiave As String, _
            Optional ByVal strSezione As String = Nothing, _
            Optional ByVal objDominio As AppDomain = Nothing _
    ) As String
        Dim objGestRisorse As New GestioneRisorse
        Dim objXmlGestione As New BridatorXmlGestione
        Dim strFileConfigurazione As String
        Dim strValore As String

        ' recupero il file di configurazione legato al dominio attuale
        If objDominio Is Nothing Then objDominio = AppDomain.CurrentDomain
        strFileConfigurazione = GetDominioConfig(objDominio)

        ' devo sapere quale file leggere (sopratutto per il DGS)
        If strFileConfigurazione Is Nothing Then
            ' Without a file path there is nothing to read. The message names the domain's
            ' FriendlyName.
            Throw New AccessoRisorseException( _
                    DbConfig.ReadDbSetting().TextMessaggioById(ServMessaggi.XmlAppConfigUnspecified, objDominio.FriendlyName))
        End If

        ' vado a leggere le informazioni
        objXmlGestione = New BridatorXmlGestione
        With objXmlGestione
            .CaricaFile(strFileConfigurazione)

            ' A Nothing section means appSettings. A missing key or value attribute raises
            ' AccessoRisorseException instead of returning Nothing.
            strValore = .LeggiValoreAttributo(strChiave, strSezione)
        End With

        Return strValore
    End Function
#End Region

End Class
