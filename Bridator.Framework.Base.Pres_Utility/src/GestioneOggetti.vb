Imports System.IO
Imports System.Reflection
Imports Bridator.Framework.Base.Serv_DefBase
Imports Bridator.Framework.Base.Serv_Eccezioni
Imports Bridator.Framework.Base.Serv_Messaggi
Imports Bridator.Framework.Base.Serv_Utility
Imports Bridator.Framework.Base.Serv_Xml
Imports Bridator.Framework.Base.Serv_Risorse

'''	<summary>
'''	Classe per la gestione degli oggetti.
'''	</summary>
Public Class GestioneOggetti

    ''' <summary>
    ''' Holds only shared members. The private constructor prevents instances.
    ''' </summary>
    Private Sub New()

    End Sub


    '''	<summary>
    '''	Restituisce se si è in modalità Remoting.
    '''	</summary>
    '''    <returns>True se in modalità Remota, False se in modalità Locale</returns>
    Public Shared Function RemotingMode() As Boolean

        ' The RemotingMode setting must be text that CBool accepts, such as True or False, or
        ' the conversion throws.
        Return CBool(BridatorXmlAppConfig.LeggiAppConfig("RemotingMode", "appSettings"))

    End Function

    '''    <summary>
    '''         Crea un Oggetto Business che deve implementare l'Interfaccia
    '''    </summary>
    '''    <param name="strObjectType">Tipo dell'Oggetto</param>
    '''    <param name="objObjectInterface">Interfaccia da utilizzare</param>
    '''    <returns>Oggetto creato</returns>
    Public Shared Function CreateBusinessObject(ByVal strObjectType As String, ByVal objObjectInterface As Type) As Object

        Dim objObjectInstance As Object,
            objTiming As New Timing ' Classe per il Timing del metodo

        ' EndTime is reached only on success. An exception leaves the timing open.
        objTiming.BeginTime("CreateObject " & strObjectType, False)

        If RemotingMode() Then

            ' Modalita Remoting
            Dim strUri As String = "",
                objConfigurationRemoting As IDictionary

            Try

                ' Carica la Configurazione per il Remoting
                objConfigurationRemoting = ConfiguraRemoting.LeggiCfgRemoting()
                ' Configura il Remoting
                ConfiguraRemoting.ConfiguraModalitaRemotaClient(objConfigurationRemoting)

                strUri = "gtcp://" & objConfigurationRemoting("ip").ToString() & ":" & objConfigurationRemoting("port").ToString() & "/" & strObjectType

                ' Activator.GetObject only builds a proxy. An unreachable server shows up at
                ' the first call on the object, not here.
                objObjectInstance = Activator.GetObject(objObjectInterface, strUri)

            Catch objException As System.Exception

                Dim objDbConfig As DbConfig = DbConfig.ReadDbSetting()

                ' Creazione Oggetto Servizi Remoto <VAR />.
                Throw New ServiziException(objDbConfig.TextMessaggioById(ServMessaggi.CreaOggettoError), objDbConfig.TextMessaggioById(ServMessaggi.DettOggettoRemoto, strUri), objException)

            End Try

        Else

            ' Modalita Locale

            Dim objAssembly As Assembly,
                strAssembly As String,
                objType As Type

            ' The DoapObject section maps the type name to an assembly name, a path or a
            ' strong name.
            strAssembly = BridatorXmlAppConfig.LeggiAppConfig(strObjectType, "DoapObject")
            strAssembly = GestioneOggetti.AggiungiPercorso(AppDomain.CurrentDomain.BaseDirectory, strAssembly)

            objAssembly = GestioneOggetti.CaricaAssembly(strAssembly)
            ' These helpers already wrap load and type errors into ServiziException, which
            ' pass through unchanged.
            objType = GestioneOggetti.OttieniType(objAssembly, strObjectType)

            Try

                ' The type needs a public parameterless constructor.
                objObjectInstance = Activator.CreateInstance(objType)

            Catch objException As System.Exception

                Dim objDbConfig As DbConfig = DbConfig.ReadDbSetting()

                ' Creazione Oggetto Servizi Locale <Assembly /> <Type />.
                Throw New ServiziException(objDbConfig.TextMessaggioById(ServMessaggi.CreaOggettoError), objDbConfig.TextMessaggioById(ServMessaggi.DettOggettoNonRemoto, strAssembly, strObjectType), objException)

            End Try

        End If

        objTiming.EndTime(False, False)

        Return objObjectInstance

    End Function

    '''	<summary>
    '''	Carica un Assembly facendo un Load o un LoadFrom a seconda del percorso.
    '''	</summary>
    '''    <param name="strNomeAssembly">Nome dell'Assembly da caricare</param>
    '''    <returns>Assembly caricato</returns>
    Public Shared Function CaricaAssembly(ByVal strNomeAssembly As String) As Assembly

        Dim objAssembly As Assembly

        Try

            ' A name without a directory part, including a full display name, goes to
            ' Assembly.Load. Anything with a path goes to LoadFrom.
            If CBool(Path.GetDirectoryName(strNomeAssembly).Length) = False Then

                objAssembly = Assembly.Load(strNomeAssembly)

            Else

                objAssembly = Assembly.LoadFrom(strNomeAssembly)

            End If

        Catch objException As System.Exception

            ' Caricamento Assembly <VAR />.
            Throw New ServiziException(DbConfig.ReadDbSetting().TextMessaggioById(ServMessaggi.LoadAssemblyError, strNomeAssembly), objException)

        End Try

        Return objAssembly

    End Function

    '''	<summary>
    '''	Restituisce l'oggetto Type associato a una classe.
    '''	</summary>
    Public Shared Function OttieniType(ByVal objAssembly As Assembly, ByVal strNomeClasse As String) As Type

        Dim objType As Type

        Try

            ' The lookup ignores case and throws when the type is missing instead of returning
            ' Nothing.
            objType = objAssembly.GetType(strNomeClasse, True, True)

        Catch objException As System.Exception

            ' Creazione istanza con Type <VAR /> non trovato.
            Throw New ServiziException(DbConfig.ReadDbSetting().TextMessaggioById(ServMessaggi.GetTypeError, strNomeClasse), objException)

        End Try

        Return objType

    End Function

    '''	<summary>
    '''	Aggiunge il percorso a un Assembly specificato.
    '''	</summary>
    '''    <param name="strNomeAssembly">Nome dell'Assembly da formattare</param>
    '''    <returns>Assembly con percorso</returns>
    Public Shared Function AggiungiPercorso(ByVal strPercorso As String, ByVal strNomeAssembly As String) As String

        ' Se ha già un percorso lo ridà
        If CBool(Path.GetDirectoryName(strNomeAssembly).Length) = True Then
            ' Paths and strong names are returned as given, so CaricaAssembly loads them by
            ' path or by display name.
            Return strNomeAssembly
        End If

        ' Se contiene firma digitale lo ridà
        If strNomeAssembly.IndexOf("PublicKeyToken=") >= 0 Then
            Return strNomeAssembly
        End If

        ' Example: "C:\App" and "Doap.dll" give "C:\App\Doap.dll". A trailing backslash is not
        ' doubled.
        If strPercorso.EndsWith("\") = False Then
            strPercorso &= "\"
        End If

        ' Formatta il nome dell'Assembly con percorso
        Return strPercorso & strNomeAssembly

    End Function

    Public Shared Function ImageToByte(ByVal objImage As Image) As Byte()

        Dim objConverter As New ImageConverter

        Return CType(objConverter.ConvertTo(objImage, GetType(Byte())), Byte())

    End Function

    Public Shared Function ByteToImage(ByVal objImage As Byte()) As Image

        Dim objConverter As New ImageConverter

        Return CType(objConverter.ConvertFrom(objImage), Image)

    End Function

End Class
