Imports System.IO
Imports Cartography

' The program's data folder (004_OkMap/data), found above the tests' folder, and the lists that
' the start reads from its defs folder.
Friend Module TestData

    ''' <summary>A folder of 004_OkMap/data: defs (the program's lists) or data (the user data folder).</summary>
    Friend Function DataFolder(Optional ByVal name As String = "defs") As String
        Dim lDir As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until Directory.Exists(Path.Combine(lDir, "004_OkMap", "data", name))
            lDir = Path.GetDirectoryName(lDir)
        Loop
        Return Path.Combine(lDir, "004_OkMap", "data", name)
    End Function

    ''' <summary>Units, datums, projections and presets of defs, WGS 84 as the standard datum, default preferences.</summary>
    Friend Sub LoadDefs()
        Dim lDefs As String = DataFolder()
        Cartography.App.gConversionUnits = FunctionsXml.LoadConversionUnits(Path.Combine(lDefs, "ConversionUnits.xml"))
        Cartography.App.gDatums = FunctionsXml.LoadDatums(Path.Combine(lDefs, "Datums.xml"))
        Cartography.App.gProjections = FunctionsXml.LoadProjections(Path.Combine(lDefs, "Projections.xml"))
        Cartography.App.gProjectionPresets = FunctionsXml.LoadProjectionPresets(Path.Combine(lDefs, "ProjectionPresets.xml"))
        App.gStdDatum = Cartography.FunctionsXml.GetDatumById(Cartography.App.gDatums, 6326)
        App.gPreferences = New XsdPreferences.preferences
        App.SetDefaultValuePreferences()
    End Sub

End Module
