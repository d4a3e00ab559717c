Namespace My

    ''' <summary>
    ''' Settings of the Cartography library: the addresses of the routing and geocoding services FunctionsGeo
    ''' calls. They name this machine, where stand-ins answer; the program's config file
    ''' (applicationSettings, Cartography.My.MySettings) can point them elsewhere.
    ''' </summary>
    Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        ''' <summary>
        ''' Synchronized wraps the single shared instance so that access to its values is locked
        ''' across threads. Every use of Default or My.Settings in the process returns this one
        ''' object.
        ''' </summary>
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
                ' Me("RoutingUrl") looks the value up by property name in the settings base.
                ' Application scope makes it read-only at run time. With no config entry, the
                ' DefaultSettingValue above is returned. The @MODE@ token comes back unchanged.
                Return CType(Me("RoutingUrl"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
          Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8771/search.php?format=xml&q=@ADDR@&accept-language=@LANG@,en-US")>
        Public ReadOnly Property GeocodingUrl() As String
            Get
                ' As with RoutingUrl, the @ADDR@ and @LANG@ tokens are returned as written. The
                ' value is not escaped or filled in here.
                Return CType(Me("GeocodingUrl"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
          Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8771/reverse.php?format=xml&lat=@LAT@&lon=@LON@&accept-language=@LANG@,en-US")>
        Public ReadOnly Property InverseGeocodingUrl() As String
            Get
                Return CType(Me("InverseGeocodingUrl"), String)
            End Get
        End Property

    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty

        ''' <summary>
        ''' HideModuleName lets callers write My.Settings.RoutingUrl. Because it returns
        ''' MySettings.Default, all callers share one instance.
        ''' </summary>
        Friend ReadOnly Property Settings() As MySettings
            Get
                Return MySettings.Default
            End Get
        End Property

    End Module

End Namespace
