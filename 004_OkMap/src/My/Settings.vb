Namespace My

  Partial Friend NotInheritable Class MySettings

    ''' <summary>
    ''' Where the start's new-version check (App.GetVersion) reads the latest version number, as
    ''' plain text. It names this machine: the program calls no outside server.
    ''' </summary>
    <Global.System.Configuration.ApplicationScopedSettingAttribute(),
     Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8765/version.txt")>
    Public ReadOnly Property VersionUrl() As String
      Get
        Return CType(Me("VersionUrl"), String)
      End Get
    End Property

  End Class

End Namespace
