Namespace My

    Partial Friend NotInheritable Class MySettings

        ''' <summary>
        ''' The Overpass API interpreter the OpenStreetMap downloads query (with ?data=...). It names
        ''' this machine, where a stand-in answers: the program calls no outside server.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
          Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8767/api/interpreter")>
        Public ReadOnly Property OverpassUrl() As String
            Get
                Return CType(Me("OverpassUrl"), String)
            End Get
        End Property

    End Class

End Namespace
