' The My.Settings accessor the settings designer file leaves out.
Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As Global.Prinevia.EasyWork.Core.My.MySettings
            Get
                Return Global.Prinevia.EasyWork.Core.My.MySettings.Default
            End Get
        End Property
    End Module

End Namespace
