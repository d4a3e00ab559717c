Namespace My

    Partial Friend NotInheritable Class MySettings

        ''' <summary>
        ''' The folder laid out as OSGeo4W (bin with gdalinfo, gdaldem, listgeo, gpsbabel..., share/gdal,
        ''' share/proj) whose programs the utilities run. Debian's gdal-bin, geotiff-bin and gpsbabel
        ''' have that layout under /usr. Empty: the OSGeo4W folder beside the program's folder.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
          Global.System.Configuration.DefaultSettingValueAttribute("/usr")>
        Public ReadOnly Property OSGeo4WDir() As String
            Get
                Return CType(Me("OSGeo4WDir"), String)
            End Get
        End Property

    End Class

End Namespace
