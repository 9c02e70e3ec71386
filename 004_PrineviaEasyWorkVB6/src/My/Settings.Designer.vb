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
         Global.System.Configuration.DefaultSettingValueAttribute("http://www.vendor.example/download/_latestversion.htm")>
        Public ReadOnly Property VersionPageUrl() As String
            Get
                Return CType(Me("VersionPageUrl"), String)
            End Get
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As Global.Prinevia.EasyWork.VB6.My.MySettings
            Get
                Return Global.Prinevia.EasyWork.VB6.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
