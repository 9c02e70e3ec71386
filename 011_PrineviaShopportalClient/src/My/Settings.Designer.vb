Namespace My

    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),
         Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:15080/shopportal/MainApi.asmx")>
        Public ReadOnly Property Prinevia_EWShopportal_EW_Shopportal_MainApi_MainApi() As String
            Get
                Return CType(Me("Prinevia_EWShopportal_EW_Shopportal_MainApi_MainApi"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),
         Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:15080/shopportal/ThirdPartyApi.asmx")>
        Public ReadOnly Property Prinevia_EWShopportal_EW_Shopportal_ThirdPartyApi_ThirdPartyApi() As String
            Get
                Return CType(Me("Prinevia_EWShopportal_EW_Shopportal_ThirdPartyApi_ThirdPartyApi"), String)
            End Get
        End Property
    End Class
End Namespace
