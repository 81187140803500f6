' Keeps a collection of application domains, each named by an id and created with its own
' application base, private bin path and configuration file, and runs code inside them. _Add
' builds a domain from the current domain's evidence and pushes the database settings and password
' slot into it. It then loads message and zoom data chosen by the configuration file, and only
' after that stores the domain under its id; host display settings are copied last. The
' InvokeMethodIntoAppDomain overloads all go through _InvokeMethodIntoAppDomain, which constructs
' the nested _CrossAppDomainMethod inside the target domain, so loading, instantiation and the
' call happen there and only the result crosses back. Remove unloads a domain and drops its entry.
Imports System.Windows.Forms
Imports System.Security.Policy
Imports System.Reflection
Imports System.Runtime.Remoting

Imports Bridator.Framework.Base.Serv_Eccezioni
Imports Bridator.Framework.Base.Serv_DefBase
Imports Bridator.Framework.Base.Pres_GestioneFormApplicativo

''' <summary>
''' Entries are keyed by the id string and hold AppDomain values; the same id is the friendly name
''' passed to CreateDomain.
''' </summary>
Public Class GestioneAppDomain
    Inherits System.Collections.DictionaryBase

#Region " Public Properties and Methods "

    ''' <summary>
    ''' A missing id yields Nothing from the underlying hashtable. Assigning replaces the stored
    ''' domain without unloading the one it replaces.
    ''' </summary>
    Default Public Property Item(ByVal strIdAppDomain As String) As AppDomain
        Get
            Item = CType(Dictionary.Item(strIdAppDomain), AppDomain)
        End Get

        Set(ByVal value As AppDomain)
            Dictionary.Item(strIdAppDomain) = value
        End Set
    End Property

    ''' <summary>
    ''' Creates a domain, or returns the one already stored under this id, without the
    ''' database-system and application-name values.
    ''' </summary>
    Public Function Add(ByVal strIdAppDomain As String, _
                        ByVal strApplicationPath As String, _
                        ByVal strAssemblyPath As String, _
                        ByVal strConfigFile As String) As AppDomain

        Return _Add(strIdAppDomain, _
                    strApplicationPath, _
                    strAssemblyPath, _
                    strConfigFile)

    End Function

    ''' <summary>
    ''' The two extra values are forwarded to _Add together with True; an id already present still
    ''' returns the stored domain unchanged.
    ''' </summary>
    Public Function Add(ByVal strIdAppDomain As String, _
                        ByVal strApplicationPath As String, _
                        ByVal strAssemblyPath As String, _
                        ByVal strConfigFile As String, _
                        ByVal strDatabaseSys As String, _
                        ByVal strApplicationName As String) As AppDomain

        Return _Add(strIdAppDomain, _
                    strApplicationPath, _
                    strAssemblyPath, _
                    strConfigFile, True, strDatabaseSys, strApplicationName)
    End Function

    ''' <summary>
    ''' Any failure while the settings are being loaded unloads the half-built domain and rethrows,
    ''' so the collection never holds a domain whose setup failed.
    ''' </summary>
    Private Function _Add(ByVal strIdAppDomain As String, _
                          ByVal strApplicationPath As String, _
                          ByVal strAssemblyPath As String, _
                          ByVal strConfigFile As String, _
                          Optional ByVal bolInitializeAppDomain As Boolean = False, _
                          Optional ByVal strDatabaseSys As String = "", _
                          Optional ByVal strApplicationName As String = "") As AppDomain

        Dim objTiming As New Serv_Utility.Timing
        objTiming.BeginTime("FWK - " & Me.GetType.FullName & "._Add " & strIdAppDomain, False)

        ' An existing id short-circuits: the stored domain is returned as is, even if the paths or
        ' configuration file passed now differ, and the timing is closed before returning.
        If Dictionary.Contains(strIdAppDomain) Then
            objTiming.EndTime(False, False)
            Return Dictionary.Item(strIdAppDomain)
        End If


        ' Settings and the password slot are read from the calling domain first, because the new
        ' domain starts with none of this data.
        Dim xDbConfig As Serv_DefBase.DbConfig = DbConfig.ReadDbSetting
        Dim objDbSqlPwd = AppDomain.CurrentDomain.GetData("DbSqlPwd")


        Dim objNewAppDomain As AppDomain
        ' Prepara la definizione dell'AppDomain
        Dim objNewAppDomainSetup As New AppDomainSetup
        objNewAppDomainSetup.ApplicationBase = strApplicationPath
        objNewAppDomainSetup.PrivateBinPath = strAssemblyPath
        objNewAppDomainSetup.ConfigurationFile = strConfigFile

        ' Crea le evidenze necessarie all'inizializzazione dell'AppDomain
        Dim objEvidence As Evidence = AppDomain.CurrentDomain.Evidence
        ' The new domain gets a copy of the caller's evidence, so it runs with the same security
        ' evidence as the host.
        Dim objNewEvidence As New Evidence(objEvidence)

        ' Crea ed inizializza l'AppDomain
        objNewAppDomain = AppDomain.CreateDomain(strIdAppDomain, objNewEvidence, objNewAppDomainSetup)
        Try

        ' Settings are written into the new domain and then read back from it, so the later steps
        ' work on the copy that the new domain actually holds.
        DbConfig.LoadDbSetting(xDbConfig, objNewAppDomain)
        objNewAppDomain.SetData("DbSqlPwd", objDbSqlPwd)
        xDbConfig = DbConfig.ReadDbSetting(objNewAppDomain)

        Dim strPrefNameSpace As String = String.Empty
        ' In VB, Nothing compares equal to String.Empty, so a null configuration file also skips
        ' the attribute read and leads to the design-time branch.
        If strConfigFile <> String.Empty Then
            Dim xml As New Serv_Xml.BridatorXmlGestione
            xml.CaricaFile(strConfigFile)
            strPrefNameSpace = xml.LeggiValoreAttributo("PrefNameSpace")
        End If

        ' With a namespace prefix, zoom and message data are read from the application path for
        ' that prefix; without one, the design-time messages are loaded and an empty zoom dataset
        ' with a fixed user code is used.
        If strPrefNameSpace <> String.Empty Then
            GestDbConfig.ReadInfoZoom(xDbConfig, strApplicationPath, strPrefNameSpace)
            GestDbConfig.ReadInfoMessaggi(xDbConfig, strApplicationPath, strPrefNameSpace)
        Else
            Dim obj As New Serv_Messaggi.LoadMessaggiDesing
            Dim objDs As New Serv_Persistenza.dsS520Messaggi
            obj.ReadMessaggi(objDs)
            xDbConfig.Messaggi = objDs

            Dim objDsZoom As New Serv_Persistenza.dsZoom
            objDsZoom.SiglaUtente = "Melrotro"
            xDbConfig.Zoom = objDsZoom
        End If

        ' This second load pushes the messages and zoom data just attached to the working copy;
        ' without it the new domain would keep only the settings written by the first load.
        DbConfig.LoadDbSetting(xDbConfig, objNewAppDomain)
        Catch ex As Exception
            ' The dictionary has not been touched yet, so unloading here is all that is needed to
            ' leave no orphan domain behind.
            AppDomain.Unload(objNewAppDomain)
            Throw
        End Try

        ' Aggiunge l'AppDomain alla lista
        Dictionary.Add(strIdAppDomain, objNewAppDomain)

        ' Each host setting is copied in bridator own Try, so a failing conversion skips only that
        ' setting. The logo is copied only when the host has one.
        Try
            Dim objValueFormLogo As Object = AppDomain.CurrentDomain.GetData(PresConst.FormLogo)
            If Not objValueFormLogo Is Nothing Then
                objNewAppDomain.SetData(PresConst.FormLogo, objValueFormLogo)
            End If
        Catch ex As Exception
        End Try

        Try
            ' CInt of a missing value yields 0, so the new domain receives 0 when the host never
            ' set a brightness; only a value that cannot be converted makes this setting be
            ' skipped.
            Dim objValueBrightness As Integer = CInt(AppDomain.CurrentDomain.GetData(PresConst.UserBrightness))
            objNewAppDomain.SetData(PresConst.UserBrightness, objValueBrightness)
        Catch ex As Exception
        End Try

        Try
            ' A missing host value becomes False here, and the same holds for the next two Boolean
            ' settings.
            Dim objValueResizeWindow As Boolean = CBool(AppDomain.CurrentDomain.GetData(PresConst.UserResizeWindow))
            objNewAppDomain.SetData(PresConst.UserResizeWindow, objValueResizeWindow)
        Catch ex As Exception
        End Try

        Try
            Dim objValueMaximizeWindow As Boolean = CBool(AppDomain.CurrentDomain.GetData(PresConst.UserMaximizeWindow))
            objNewAppDomain.SetData(PresConst.UserMaximizeWindow, objValueMaximizeWindow)
        Catch ex As Exception
        End Try

        Try
            Dim objValueTuttOKCloudAbilitato As Boolean = CBool(AppDomain.CurrentDomain.GetData(PresConst.TuttOKCloudAbilitato))
            objNewAppDomain.SetData(PresConst.TuttOKCloudAbilitato, objValueTuttOKCloudAbilitato)
        Catch ex As Exception
        End Try

        Try
            ' Convert.ToString turns a missing value into an empty string, which is still stored.
            Dim strValuePrefissoStudio As String = Convert.ToString(AppDomain.CurrentDomain.GetData(PresConst.PrefissoStudio))
            objNewAppDomain.SetData(PresConst.PrefissoStudio, strValuePrefissoStudio)
        Catch ex As Exception
        End Try


        objTiming.EndTime(False, False)
        Return objNewAppDomain
    End Function

    ''' <summary>
    ''' An unknown identifier is ignored. The domain is unloaded before bridator key is removed, so
    ''' if Unload throws, the entry stays in the collection.
    ''' </summary>
    Public Sub Remove(ByVal strIdAppDomain As String)
        If Not Dictionary.Contains(strIdAppDomain) Then Exit Sub

        Dim objAppDomain As AppDomain
        objAppDomain = Dictionary.Item(strIdAppDomain)
        AppDomain.Unload(objAppDomain)
        Dictionary.Remove(strIdAppDomain)
    End Sub

    Public Function GetEnumerator() As IDictionaryEnumerator
        ' Walks the stored values, the AppDomain objects, not the id keys.
        Return Dictionary.Values.GetEnumerator
    End Function

    Public Function Contains(ByVal strIdAppDomain As String) As Boolean
        Return (Dictionary.Contains(strIdAppDomain))
    End Function

    ''' <summary>
    ''' Loads the named form inside the given domain, passing the database-system and
    ''' application-name values, then closes it once it is visible. Errors are shown to the user
    ''' through GestoreEccezioni and are not rethrown, so the caller cannot tell success from
    ''' failure.
    ''' </summary>
    Public Sub InitializeAppDomain(ByVal objAppDomain As AppDomain, _
                                   ByVal strInitializeForm As String, _
                                   ByVal strDatabaseSys As String, _
                                   ByVal strApplicationName As String)
        Try
            Dim objParametri() As Object = {strDatabaseSys, strApplicationName}
            Dim objForm As FormApplicativo = CreateFormWithinAppDomain.Load(objAppDomain, strInitializeForm, "Bridator.Framework.Base.Pres_Fittizio.Fittizio", objParametri)
            ' Nothing from the loader ends the initialization without any message.
            If objForm Is Nothing Then Exit Sub
            ' Spins on the calling thread, with no timeout, until the form reports Visible.
            Do While Not objForm.Visible
            Loop
            objForm.Close()
        Catch ex As Exception
            Dim objGestioneEccezioni As New GestoreEccezioni
            objGestioneEccezioni.VisualizzaEccezione(ex)
        End Try

    End Sub

#End Region

#Region " Public Methods "

    ''' <summary>
    ''' Runs one method in a throwaway domain: a GUID id guarantees a fresh entry, and the Finally
    ''' block unloads and removes the domain whether the call succeeds or throws. The result crosses
    ''' back before the unload, so it must be a serializable value; a marshal-by-reference result
    ''' would point into a domain that no longer exists.
    ''' </summary>
    Public Function InvokeMethodIntoAppDomain(ByVal strApplicationPath As String, _
                                              ByVal strConfigFile As String, _
                                              ByVal strAssemblyName As String, _
                                              ByVal strClassName As String, _
                                              ByVal strMethodName As String, _
                                              ByVal ParamArray aobjMethodParams() As Object) As Object

        Dim strIdAppDomain As String = Guid.NewGuid.ToString
        Dim objAppDomain As AppDomain = _Add(strIdAppDomain, _
                                             strApplicationPath, _
                                             Nothing, _
                                             strConfigFile)

        Try
            Return _InvokeMethodIntoAppDomain(objAppDomain, _
                                              strApplicationPath, _
                                              strAssemblyName, _
                                              strClassName, _
                                              strMethodName, _
                                              Nothing, _
                                              aobjMethodParams)

        Catch ex As Exception
            Throw ex
        Finally
            Remove(strIdAppDomain)
        End Try
    End Function

    ''' <summary>
    ''' Uses an existing domain and the class's parameterless constructor; the domain stays loaded
    ''' afterwards.
    ''' </summary>
    Public Function InvokeMethodIntoAppDomain(ByVal objAppDomain As AppDomain, _
                                              ByVal strApplicationPath As String, _
                                              ByVal strAssemblyName As String, _
                                              ByVal strClassName As String, _
                                              ByVal strMethodName As String, _
                                              ByVal ParamArray aobjMethodParams() As Object) As Object

        Try
            Return _InvokeMethodIntoAppDomain(objAppDomain, _
                                              strApplicationPath, _
                                              strAssemblyName, _
                                              strClassName, _
                                              strMethodName, _
                                              Nothing, _
                                              aobjMethodParams)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Like the previous overload, but the class is built with the given constructor arguments;
    ''' Nothing selects the parameterless constructor.
    ''' </summary>
    Public Function InvokeMethodIntoAppDomain(ByVal objAppDomain As AppDomain, _
                                              ByVal strApplicationPath As String, _
                                              ByVal strAssemblyName As String, _
                                              ByVal strClassName As String, _
                                              ByVal strMethodName As String, _
                                              ByVal aobjClassInstanceParams() As Object, _
                                              ByVal aobjMethodParams() As Object) As Object
        Try
            Return _InvokeMethodIntoAppDomain(objAppDomain, _
                                              strApplicationPath, _
                                              strAssemblyName, _
                                              strClassName, _
                                              strMethodName, _
                                              aobjClassInstanceParams, _
                                              aobjMethodParams)

        Catch ex As Exception
            Throw ex
        End Try
    End Function

#End Region

#Region " Private Class "
    ''' <summary>
    ''' Classe per l'invocazione dei metodi in un AppDomain separato 
    ''' </summary>
    Private Class _CrossAppDomainMethod
        Inherits MarshalByRefObject

        ''' <summary>
        ''' Holds the invoked method's result inside the target domain until the caller reads
        ''' ReturnValue through the proxy.
        ''' </summary>
        Private _objRetValue As Object

        ''' <summary>
        ''' All work happens in the constructor, which runs inside the domain that created this
        ''' object, so assembly loading, instantiation and the call all occur there.
        ''' </summary>
        Public Sub New(ByVal strAssemblyName As String, _
                       ByVal strClassName As String, _
                       ByVal strMethodName As String, _
                       ByVal aobjClassInstanceParams() As Object, _
                       ByVal aobjMethodParams() As Object)

            Dim objAssembly As Assembly
            ' A display name that contains a public key token is loaded by identity; anything else
            ' is treated as a file path.
            If strAssemblyName.Contains("PublicKeyToken=") Then
                objAssembly = Assembly.Load(strAssemblyName)
            Else
                objAssembly = Assembly.LoadFrom(strAssemblyName)
            End If
            ' True makes a missing class throw TypeLoadException instead of returning Nothing.
            Dim objType As Type = objAssembly.GetType(strClassName, True)
            Dim objClassInstanceParams As Object
            If aobjClassInstanceParams Is Nothing Then
                objClassInstanceParams = Activator.CreateInstance(objType)
            Else
                objClassInstanceParams = Activator.CreateInstance(objType, aobjClassInstanceParams)
            End If
            ' The method is looked up by name on the new instance with the default binder, and the
            ' arguments are passed in the order given.
            _objRetValue = objType.InvokeMember(strMethodName, BindingFlags.InvokeMethod, Nothing, objClassInstanceParams, aobjMethodParams)
        End Sub

        ''' <summary>
        ''' This is read through the remoting proxy, so the value is marshaled back to the calling
        ''' domain at this point.
        ''' </summary>
        Public ReadOnly Property ReturnValue() As Object
            Get
                Return _objRetValue
            End Get
        End Property
    End Class

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Resolves the assembly location, packs the constructor arguments and creates
    ''' _CrossAppDomainMethod inside the target domain. The target domain must be able to resolve
    ''' this library's assembly from its own base or probing paths.
    ''' </summary>
    Private Function _InvokeMethodIntoAppDomain(ByVal objAppDomain As AppDomain, _
                                                ByVal strApplicationPath As String, _
                                                ByVal strAssemblyName As String, _
                                                ByVal strClassName As String, _
                                                ByVal strMethodName As String, _
                                                ByVal aobjClassInstanceParams() As Object, _
                                                ByVal aobjMethodParams() As Object) As Object
        Try
            ' Five slots, whose order must match the _CrossAppDomainMethod constructor parameters
            ' exactly.
            Dim aobjAppDomainParams(4) As Object

            If strAssemblyName.Contains("PublicKeyToken=") Then
                aobjAppDomainParams(0) = strAssemblyName
            Else
                ' A bare file name is joined to the application path, adding a backslash only when
                ' it is missing; for example "C:\App" and "Lib.dll" give "C:\App\Lib.dll", and so
                ' does "C:\App\".
                If System.IO.Path.GetDirectoryName(strAssemblyName).Length > 0 Then
                    aobjAppDomainParams(0) = strAssemblyName
                Else
                    aobjAppDomainParams(0) = IIf(strApplicationPath.EndsWith("\"), strApplicationPath + strAssemblyName, strApplicationPath + "\" + strAssemblyName)
                End If
            End If
            aobjAppDomainParams(1) = strClassName
            aobjAppDomainParams(2) = strMethodName
            aobjAppDomainParams(3) = aobjClassInstanceParams
            aobjAppDomainParams(4) = aobjMethodParams

            ' False makes the type name lookup case-sensitive; the argument array selects the
            ' five-parameter constructor.
            Dim objReturnHandle As ObjectHandle = objAppDomain.CreateInstance( _
                                                            GetType(_CrossAppDomainMethod).Assembly.FullName, _
                                                            GetType(_CrossAppDomainMethod).FullName, _
                                                            False, _
                                                            BindingFlags.CreateInstance, _
                                                            Nothing, _
                                                            aobjAppDomainParams, _
                                                            Nothing, _
                                                            Nothing, _
                                                            Nothing)
            ' Unwrap yields a proxy to the object living in the target domain.
            Return (CType(objReturnHandle.Unwrap, _CrossAppDomainMethod).ReturnValue)

        Catch ex As Exception
            Throw ex
        End Try
    End Function

#End Region

End Class
