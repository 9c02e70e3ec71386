Namespace My
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "17.14.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(sender As Global.System.Object, e As Global.System.EventArgs)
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
         Global.System.Configuration.DefaultSettingValueAttribute("https://services.rdc.nl/bpm/2.0/acc")>  _
        Public ReadOnly Property Prinevia_RDW_RDC_BPM_BPM() As String
            Get
                Return CType(Me("Prinevia_RDW_RDC_BPM_BPM"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://services.rdc.nl/dvs/1.0/acc")>  _
        Public ReadOnly Property Prinevia_RDW_RDC_DVS_dvsdiensten() As String
            Get
                Return CType(Me("Prinevia_RDW_RDC_DVS_dvsdiensten"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://acc-rdwservices.rdc.nl/eki/2.12/acc")>  _
        Public ReadOnly Property Prinevia_RDW_RDC_EKIAPK_EKI() As String
            Get
                Return CType(Me("Prinevia_RDW_RDC_EKIAPK_EKI"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://acc-services.rdc.nl/nap/2.1/acc")>  _
        Public ReadOnly Property Prinevia_RDW_RDC_NAP_NAPFACADE() As String
            Get
                Return CType(Me("Prinevia_RDW_RDC_NAP_NAPFACADE"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://services.rdc.nl/napcon/2.0/acc")>  _
        Public ReadOnly Property Prinevia_RDW_RDC_NAPCheck_NAPCONSUMENTFACADE() As String
            Get
                Return CType(Me("Prinevia_RDW_RDC_NAPCheck_NAPCONSUMENTFACADE"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://acc-rdwservices.rdc.nl/orx/3.6/acc")>  _
        Public ReadOnly Property Prinevia_RDW_RDC_ORX_ORX() As String
            Get
                Return CType(Me("Prinevia_RDW_RDC_ORX_ORX"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://services.rdc.nl/voertuigscan/2.0/acc")>  _
        Public ReadOnly Property Prinevia_RDW_RDC_VTSFSI_VOERTUIGSCANSERVICE() As String
            Get
                Return CType(Me("Prinevia_RDW_RDC_VTSFSI_VOERTUIGSCANSERVICE"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://acceptatie-xmlmode-easy.vwe.nl/wsAPK/wsAPK.asmx")>  _
        Public ReadOnly Property Prinevia_RDW_VWE_EKIAPK_wsAPK() As String
            Get
                Return CType(Me("Prinevia_RDW_VWE_EKIAPK_wsAPK"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://acceptatie-xmlmode-easy.vwe.nl/wsRV/wsRV.asmx")>  _
        Public ReadOnly Property Prinevia_RDW_VWE_RV_wsRV() As String
            Get
                Return CType(Me("Prinevia_RDW_VWE_RV_wsRV"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://acceptatie-xmlmode-easy.vwe.nl/wsNAP/wsNAP.asmx")>  _
        Public ReadOnly Property Prinevia_RDW_VWE_NAP_wsNAP() As String
            Get
                Return CType(Me("Prinevia_RDW_VWE_NAP_wsNAP"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://acceptatie-xmlmode-easy.vwe.nl/wsBPM/wsBPM.asmx")>  _
        Public ReadOnly Property Prinevia_RDW_VWE_BPM_wsBPM() As String
            Get
                Return CType(Me("Prinevia_RDW_VWE_BPM_wsBPM"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://acceptatie-xmlmode-easy.vwe.nl/wsORAD/wsORAD.asmx")>  _
        Public ReadOnly Property Prinevia_RDW_VWE_ORAD_wsORAD() As String
            Get
                Return CType(Me("Prinevia_RDW_VWE_ORAD_wsORAD"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://acceptatie-xmlmode-easy.vwe.nl/wsOREH/wsOREH.asmx")>  _
        Public ReadOnly Property Prinevia_RDW_VWE_OREH_xmlMode_OREH() As String
            Get
                Return CType(Me("Prinevia_RDW_VWE_OREH_xmlMode_OREH"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://acceptatie-xmlmode-easy.vwe.nl/wsTVI/wsTVI.asmx")>  _
        Public ReadOnly Property Prinevia_RDW_VWE_TVI_wsTVI() As String
            Get
                Return CType(Me("Prinevia_RDW_VWE_TVI_wsTVI"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://acceptatie-xmlmode-easy.vwe.nl/wsEDD/wsEDD.asmx")>  _
        Public ReadOnly Property Prinevia_RDW_VWE_EDD_xmlMode_EDD() As String
            Get
                Return CType(Me("Prinevia_RDW_VWE_EDD_xmlMode_EDD"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://acceptatie-xmlmode-easy.vwe.nl/wsOKR/wsOKR.asmx")>  _
        Public ReadOnly Property Prinevia_RDW_VWE_OKR_wsOKR() As String
            Get
                Return CType(Me("Prinevia_RDW_VWE_OKR_wsOKR"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://acc-rdwservices.rdc.nl/okr/3.1/acc")>  _
        Public ReadOnly Property Prinevia_RDW_RDC_OKR_OkrService() As String
            Get
                Return CType(Me("Prinevia_RDW_RDC_OKR_OkrService"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://apiacceptatie.cartalk.nl/7.4/Soap/Apk")>  _
        Public ReadOnly Property Prinevia_RDW_A2SP_APK_Backend_ApkService() As String
            Get
                Return CType(Me("Prinevia_RDW_A2SP_APK_Backend_ApkService"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://apiacceptatie.cartalk.nl/7.4/Soap/Tellerstand")>  _
        Public ReadOnly Property Prinevia_RDW_A2SP_OKR_Backend_TellerstandService() As String
            Get
                Return CType(Me("Prinevia_RDW_A2SP_OKR_Backend_TellerstandService"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://apiacceptatie.cartalk.nl/7.4/Soap/Rv")>  _
        Public ReadOnly Property Prinevia_RDW_A2SP_RV_Backend_RvService() As String
            Get
                Return CType(Me("Prinevia_RDW_A2SP_RV_Backend_RvService"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://apiacceptatie.cartalk.nl/7.4/Soap/Oreh")>  _
        Public ReadOnly Property Prinevia_RDW_A2SP_OREH_Backend_OrehService() As String
            Get
                Return CType(Me("Prinevia_RDW_A2SP_OREH_Backend_OrehService"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://apiacceptatie.cartalk.nl/7.4/Soap/Ed")>  _
        Public ReadOnly Property Prinevia_RDW_A2SP_EDD_Backend_EdService() As String
            Get
                Return CType(Me("Prinevia_RDW_A2SP_EDD_Backend_EdService"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://apiacceptatie.cartalk.nl/7.4/Soap/RijbewijsValidatie")>  _
        Public ReadOnly Property Prinevia_RDW_A2SP_DVS_Backend_RijbewijsValidatieService() As String
            Get
                Return CType(Me("Prinevia_RDW_A2SP_DVS_Backend_RijbewijsValidatieService"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://apiacceptatie.cartalk.nl/7.4/Soap/Cvo")>  _
        Public ReadOnly Property Prinevia_RDW_A2SP_CVO_Backend_CvoService() As String
            Get
                Return CType(Me("Prinevia_RDW_A2SP_CVO_Backend_CvoService"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://apiacceptatie.cartalk.nl/7.4/Soap/Crwam")>  _
        Public ReadOnly Property Prinevia_RDW_A2SP_CRWAM_Backend_CrwamService() As String
            Get
                Return CType(Me("Prinevia_RDW_A2SP_CRWAM_Backend_CrwamService"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://apiacceptatie.cartalk.nl/7.4/Soap/Orad")>  _
        Public ReadOnly Property Prinevia_RDW_A2SP_ORAD_Backend_OradService() As String
            Get
                Return CType(Me("Prinevia_RDW_A2SP_ORAD_Backend_OradService"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://apiacceptatie.cartalk.nl/7.4/Soap/Overdracht")>  _
        Public ReadOnly Property Prinevia_RDW_A2SP_B2B_Backend_OverdrachtService() As String
            Get
                Return CType(Me("Prinevia_RDW_A2SP_B2B_Backend_OverdrachtService"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://apiacceptatie.cartalk.nl/7.4/Soap/Orv")>  _
        Public ReadOnly Property Prinevia_RDW_A2SP_ORV_Backend_OrvService() As String
            Get
                Return CType(Me("Prinevia_RDW_A2SP_ORV_Backend_OrvService"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://acceptatie-xmlmode-easy.vwe.nl/wsORV/wsORV.asmx")>  _
        Public ReadOnly Property Prinevia_RDW_VWE_ORV_wsORV() As String
            Get
                Return CType(Me("Prinevia_RDW_VWE_ORV_wsORV"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://acceptatie-xmlmode.vwe.nl/wsORV/wsORV_B2B.asmx")>  _
        Public ReadOnly Property Prinevia_RDW_VWE_ORV_B2B_wsORV_B2B() As String
            Get
                Return CType(Me("Prinevia_RDW_VWE_ORV_B2B_wsORV_B2B"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://apiacceptatie.cartalk.nl/7.4/Soap/Orb")>  _
        Public ReadOnly Property Prinevia_RDW_A2SP_ORB_Backend_OrbService() As String
            Get
                Return CType(Me("Prinevia_RDW_A2SP_ORB_Backend_OrbService"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://api.rob-net.nl")>  _
        Public ReadOnly Property Prinevia_RDW_ROB_Api() As String
            Get
                Return CType(Me("Prinevia_RDW_ROB_Api"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://api.stg.rob-net.nl")>  _
        Public ReadOnly Property Prinevia_RDW_ROB_Api_Test() As String
            Get
                Return CType(Me("Prinevia_RDW_ROB_Api_Test"),String)
            End Get
        End Property
    End Class
End Namespace

Namespace My
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.Prinevia.RDW.My.MySettings
            Get
                Return Global.Prinevia.RDW.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
