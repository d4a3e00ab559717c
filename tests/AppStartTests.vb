Imports System.IO
Imports System.Xml.Serialization
Imports Xunit

' The program's start (part 004): preferences filled and migrated, the licence checks.
Public Class AppStartTests

    ''' <summary>
    ''' Only the general, view and track sections are present, with a few values set, and each
    ''' element carries its own namespace; distance, webMaps and waypoint are absent, so the test
    ''' can tell values kept from the file apart from values filled in by the defaults.
    ''' </summary>
    Private Const cPrefs As String =
        "<?xml version=""1.0"" encoding=""utf-8""?>" &
        "<preferences xmlns=""http://www.belrifen.it/xsd/preferences/1/1"">" &
        "<general xmlns=""http://www.okmap.it/xsd/preferences/1/1"">" &
        "<language xmlns=""http://www.mapsuite.example/xsd/preferences/1/1"">it-IT</language>" &
        "<askBeforeExit xmlns=""http://www.mapsuite.example/xsd/preferences/1/1"">false</askBeforeExit>" &
        "</general>" &
        "<view xmlns=""http://www.okmap.it/xsd/preferences/1/1""><viewNorth>false</viewNorth></view>" &
        "<track xmlns=""http://www.okmap.it/xsd/preferences/1/1""><line xmlns=""http://www.topografix.com/GPX/gpx_style/0/2""><width>7</width></line></track>" &
        "</preferences>"

    ''' <summary>
    ''' The XML goes to a temporary file and XmlSerializer reads it back, so the object is built as
    ''' it would be from a file on disk. The Using disposes the reader before the Finally runs, so
    ''' the file is closed when it is deleted, even if deserializing throws.
    ''' </summary>
    Private Shared Function LoadWritten() As XsdPreferences.preferences
        Dim lFile As String = Path.GetTempFileName()
        File.WriteAllText(lFile, cPrefs)
        Try
            Using lReader As New StreamReader(lFile)
                Return CType(New XmlSerializer(GetType(XsdPreferences.preferences)).Deserialize(lReader), XsdPreferences.preferences)
            End Using
        Finally
            File.Delete(lFile)
        End Try
    End Function

    <Fact>
    Public Sub DefaultsFillGapsAndKeepPresentValues()
        ' SetDefaultValuePreferences works on the shared App.gPreferences, so the read object has
        ' to be put there first; this also replaces whatever another test left in that field.
        App.gPreferences = LoadWritten()
        App.SetDefaultValuePreferences()
        With App.gPreferences
            ' present in the file: kept, even where they differ from the defaults
            Assert.Equal("it-IT", .general.language)
            Assert.False(.general.askBeforeExit)
            Assert.False(.view.viewNorth)
            Assert.Equal(7D, .track.line.width)
            ' missing: filled from the defaults
            Assert.Equal(App.cPrefDefaultGeneralTheme, .general.theme)
            Assert.Equal(App.cPrefDefaultDistanceIdUnit, .distance.idUnit)
            Assert.Equal(App.cPrefDefaultViewViewScale, .view.viewScale)
            ' The file has no webMaps section, so all three API-key entries must come from the
            ' defaults.
            Assert.Equal(3, .webMaps.apiKeysCollection.Count)
            ' The face sits four levels down (text, font, family), so the defaults must build the
            ' whole nested chain, not only the waypoint section.
            Assert.Equal("Arial", .waypoint.text.font.family.face)
        End With
    End Sub

    <Fact>
    Public Sub LicenceCheckRefusesMadeUpKey()
        ' Both checks get this machine's code and the same made-up key, and each must return
        ' False.
        Dim lMachine As String = App.GetMachineCode()
        Assert.False(App.CheckRegistrationV2(lMachine, "4F2A-9C1B-77D0-E3A5"))
        Assert.False(App.CheckRegistrationV3(lMachine, "4F2A-9C1B-77D0-E3A5"))
        ' the compared values never match, whatever key is stored
        Assert.NotEqual(App.V9u93gZq(), App.jfhfnd78())
    End Sub

End Class
