Imports System.Runtime.Remoting.Channels
Imports Bridator.Framework.Base.Serv_Xml

''' <summary>
''' Configurazione del lato client del Remoting degli oggetti di business.
''' </summary>
Public Class ConfiguraRemoting

    Private Shared _bolConfigurato As Boolean = False

    Private Sub New()
    End Sub

    ''' <summary>
    ''' Legge dall'appSettings del dominio l'indirizzo ("RemotingIp") e la porta
    ''' ("RemotingPort") del server; le chiavi del dizionario sono "ip" e "port".
    ''' </summary>
    Public Shared Function LeggiCfgRemoting() As IDictionary
        Dim colCfg As New Hashtable
        colCfg("ip") = BridatorXmlAppConfig.LeggiAppConfig("RemotingIp", "appSettings")
        colCfg("port") = BridatorXmlAppConfig.LeggiAppConfig("RemotingPort", "appSettings")
        Return colCfg
    End Function

    ''' <summary>
    ''' Registra una sola volta il canale client. Il canale "gtcp" di terze parti non e'
    ''' disponibile: si registra il canale TCP del .NET Framework, che serve gli indirizzi tcp://.
    ''' </summary>
    Public Shared Sub ConfiguraModalitaRemotaClient(ByVal objCfg As IDictionary)
        If _bolConfigurato Then Exit Sub
        ChannelServices.RegisterChannel(New Tcp.TcpClientChannel(), False)
        _bolConfigurato = True
    End Sub

End Class
