Option Strict On
Option Explicit On


Namespace My

    Partial Friend Class MyApplication
    End Class

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "9.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
        If My.Application.SaveMySettingsOnExit Then
            My.Settings.Save()
        End If
    End Sub
#End If
#End Region
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                
#If _MyType = "WindowsForms" Then
               If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://contracts-dev.example/wcf/ServiceSicurezza.svc")>  _
        Public ReadOnly Property Bridator_Framework_Base_Serv_B2B_WSCensimento_ServiceSicurezza() As String
            Get
                Return CType(Me("Bridator_Framework_Base_Serv_B2B_WSCensimento_ServiceSicurezza"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://telematics-dev.example/WSB2BDelegaAdE/DelegaAdE.svc")>  _
        Public ReadOnly Property Bridator_Framework_Base_Serv_B2B_WSDelegaAdE_DelegaAdE() As String
            Get
                Return CType(Me("Bridator_Framework_Base_Serv_B2B_WSDelegaAdE_DelegaAdE"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://telematics-dev.example/WSB2BDelegaAdE/ComunicazioneAmbientiSan"& _ 
            "ificazione.svc")>  _
        Public ReadOnly Property Bridator_Framework_Base_Serv_B2B_WSComunicazioneAmbientiSanificazione_ComunicazioneAmbientiSanificazione() As String
            Get
                Return CType(Me("Bridator_Framework_Base_Serv_B2B_WSComunicazioneAmbientiSanificazione_ComunicazioneAmbientiSanificazione"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://contracts-dev.example/wcf/ServiceLicensing.svc")>  _
        Public ReadOnly Property Bridator_Framework_Base_Serv_B2B_WSAbilitazione_ServiceLicensing() As String
            Get
                Return CType(Me("Bridator_Framework_Base_Serv_B2B_WSAbilitazione_ServiceLicensing"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://contracts-dev.example/wcf/ServiceLicensingV2.svc")>  _
        Public ReadOnly Property Bridator_Framework_Base_Serv_B2B_WSLicensingV2_ServiceLicensingV2() As String
            Get
                Return CType(Me("Bridator_Framework_Base_Serv_B2B_WSLicensingV2_ServiceLicensingV2"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://telematics-dev.example/WSB2BDelegaAdE/ContributoFondoPerduto"& _ 
            "V4.svc")>  _
        Public ReadOnly Property Bridator_Framework_Base_Serv_B2B_WSContributoFondoPerdutoV4_ContributoFondoPerdutoV4() As String
            Get
                Return CType(Me("Bridator_Framework_Base_Serv_B2B_WSContributoFondoPerdutoV4_ContributoFondoPerdutoV4"),String)
            End Get
        End Property
    End Class
End Namespace

Namespace My
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.Bridator.Framework.Base.Serv_B2B.My.MySettings
            Get
                Return Global.Bridator.Framework.Base.Serv_B2B.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
