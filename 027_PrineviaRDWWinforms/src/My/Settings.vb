Namespace My
    ''' <summary>The project's settings; DefaultFont is read at design time only.</summary>
    Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        ''' <summary>
        ''' Created once on first use, then wrapped by Synchronized so access through Default from
        ''' several threads is serialized.
        ''' </summary>
        Public Shared ReadOnly Property [Default] As MySettings = CType(Synchronized(New MySettings()), MySettings)
    End Class

    ''' <summary>
    ''' HideModuleName lets code write My.Settings instead of naming this module.
    ''' </summary>
    <HideModuleName()>
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings As MySettings
            Get
                Return MySettings.Default
            End Get
        End Property
    End Module
End Namespace
