Namespace My

    ''' <summary>
    ''' Settings of the Cartography library: the address of the routing service FunctionsGeo posts to.
    ''' It names this machine, where a stand-in answers; the program's config file
    ''' (applicationSettings, Cartography.My.MySettings) can point it elsewhere.
    ''' </summary>
    Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared ReadOnly defaultInstance As MySettings = CType(Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
          Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8766/v2/directions/@MODE@")>
        Public ReadOnly Property RoutingUrl() As String
            Get
                Return CType(Me("RoutingUrl"), String)
            End Get
        End Property

    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As MySettings
            Get
                Return MySettings.Default
            End Get
        End Property

    End Module

End Namespace
