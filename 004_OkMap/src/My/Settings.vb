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

        ''' <summary>
        ''' Where the registration form (frmMdiHelpRegister.CheckData) sends a registration code
        ''' (@CODE@) and the machine's identifier (@PROC@). It names this machine, where a stand-in
        ''' answers and refuses every registration.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
          Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8765/common/registerDesktop.aspx?txn_id=@CODE@&proc_id=@PROC@")>
        Public ReadOnly Property RegistrationUrl() As String
            Get
                Return CType(Me("RegistrationUrl"), String)
            End Get
        End Property

    End Class

End Namespace
