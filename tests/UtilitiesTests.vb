Imports System.IO
Imports System.Reflection
Imports System.Xml.Serialization
Imports Xunit

' The utilities of part 004 (ribbon Utilities): each run through its form's own handlers.
Public Class UtilitiesTests

    ''' <summary>The program's data folder (004_OkMap/data/defs).</summary>
    Private Shared ReadOnly cDataDefs As String = DataFolder()

    Shared Sub New()
        App.gPreferences = New XsdPreferences.preferences
        App.SetDefaultValuePreferences()
    End Sub

    ''' <summary>Runs a private event handler of a form, as a click or load would.</summary>
    Private Shared Sub Raise(ByVal frm As Object, ByVal handler As String)
        frm.GetType().GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm, {frm, EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub DistanceConversionUsesTheScalesOfConversionUnits()
        Using lReader As New StreamReader(Path.Combine(cDataDefs, "ConversionUnits.xml"))
            Cartography.App.gConversionUnits = CType(New XmlSerializer(GetType(Cartography.XsdConversionUnits.conversionUnits)).Deserialize(lReader), Cartography.XsdConversionUnits.conversionUnits)
        End Using
        Using lFrm As New frmMdiUtDistConv
            Raise(lFrm, "frmMdiUtDistConv_Load")
            lFrm.cboUnitFrom.Text = "km"
            lFrm.cboUnitTo.Text = "ft"
            lFrm.txtDistanceFrom.Text = "1.5"
            Raise(lFrm, "cmdConvertTo_Click")
            ' 1500 m / 0.3048 m
            Assert.Equal(4921.2598, CDbl(lFrm.txtDistanceTo.Text), 4)
        End Using
    End Sub

    <Fact>
    Public Sub JnxInfoReadsTheHeaderOfAWrittenFile()
        Dim lFile As String = Path.Combine(Path.GetTempPath(), "utilities-test.jnx")
        Using lWriter As New BinaryWriter(File.Create(lFile))
            ' header (version 3): version, device, corners NE/SW as fractions of 180 degrees, levels,
            ' expiration, product, CRC, signature version and offset
            For Each lValue As Integer In {3, 0, CInt(46.0 / 180 * Integer.MaxValue), CInt(11.5 / 180 * Integer.MaxValue),
                                                                          CInt(45.5 / 180 * Integer.MaxValue), CInt(10.5 / 180 * Integer.MaxValue), 1, 0, 0, 0, 0, 0}
                lWriter.Write(lValue)
            Next
            ' one level: no tiles, tile table offset, scale
            lWriter.Write(0) : lWriter.Write(0) : lWriter.Write(CUInt(1234))
            ' map info: block version, GUID, product name, unknown, product id, map name, levels
            lWriter.Write(9)
            For Each lText As String In {"{A1}", "Test product", ""}
                lWriter.Write(Text.Encoding.UTF8.GetBytes(lText)) : lWriter.Write(CByte(0))
            Next
            lWriter.Write(CShort(7))
            lWriter.Write(Text.Encoding.UTF8.GetBytes("Test map")) : lWriter.Write(CByte(0))
            lWriter.Write(1)
            ' level info: name, description, copyright, zoom
            For Each lText As String In {"Level A", "First level", "(c) test"}
                lWriter.Write(Text.Encoding.UTF8.GetBytes(lText)) : lWriter.Write(CByte(0))
            Next
            lWriter.Write(15)
        End Using
        Try
            Using lFrm As New frmMdiUtJnxInfo
                lFrm.txtJnxFile.Text = lFile
                Raise(lFrm, "cmdShowInfo_Click")
                Dim lInfo As String = lFrm.txtInfo.Text
                Assert.Contains("JNX format version: 3", lInfo)
                Dim lCorner() As String = lInfo.Split({vbCrLf}, StringSplitOptions.None).First(Function(l) l.StartsWith("Coordinates top-right: ")).Substring(23).Split({"   "}, StringSplitOptions.None)
                Assert.Equal(46.0, CDbl(lCorner(0)), 6)
                Assert.Equal(11.5, CDbl(lCorner(1)), 6)
                Assert.Contains("Map Name: Test map", lInfo)
                Assert.Contains("Level scale value: 1234", lInfo)
                Assert.Contains("Name of the level: Level A", lInfo)
            End Using
        Finally
            File.Delete(lFile)
        End Try
    End Sub

    <Fact>
    Public Sub GdalInfoRunsThroughTheProgramsBatchFile()
        ' The OSGeo4W programs as the program is pointed at them (setting OSGeo4WDir, Debian's
        ' gdal-bin), with the prerequisites text the start reads.
        App.gDirOSGeo4W = Global.My.Settings.OSGeo4WDir
        App.gOSGeo4WPrerequisites = File.ReadAllText(Path.Combine(cDataDefs, "OSGeo4WPrerequisites.txt")).Replace("{0}", App.gDirOSGeo4W) & vbCrLf
        ' the command interpreter: the cmd stand-in built beside the tests (the program finds it beside itself)
        Environment.SetEnvironmentVariable("ComSpec", Path.Combine(Path.GetDirectoryName(New Uri(GetType(UtilitiesTests).Assembly.CodeBase).LocalPath), "cmd.exe"))
        ' a 4 x 3 TIFF with a world file: origin (10, 46), 0.25 degree pixels
        Dim lFile As String = Path.Combine(Path.GetTempPath(), "utilities test 100%.tif")
        Using lBitmap As New Bitmap(4, 3)
            lBitmap.Save(lFile, Imaging.ImageFormat.Tiff)
        End Using
        File.WriteAllLines(Path.ChangeExtension(lFile, ".tfw"), {"0.25", "0", "0", "-0.25", "10.125", "45.875"})
        Try
            Using lFrm As New frmMdiUtGdalInfo
                Raise(lFrm, "frmMdiUtGdalInfo_Load")
                lFrm.txtMapFile.Text = lFile
                lFrm.optJson.Checked = True
                Raise(lFrm, "cmdShowInfo_Click")
                Dim lInfo = Newtonsoft.Json.Linq.JObject.Parse(lFrm.txtInfo.Text)
                Assert.Equal({4, 3}, lInfo("size").ToObject(Of Integer()))
                Assert.Equal({10.0, 0.25, 0, 46.0, 0, -0.25}, lInfo("geoTransform").ToObject(Of Double()))
            End Using
        Finally
            File.Delete(lFile)
            File.Delete(Path.ChangeExtension(lFile, ".tfw"))
        End Try
    End Sub

    <Fact>
    Public Sub MapCapabilitiesAreCopiedFromTheServer()
        ' MapsServers.xml's WMS server, answered by the map server stand-in on the port it names
        Dim lWms = FunctionsXml.GetMapServer(FunctionsXml.LoadMapsServers(Path.Combine(cDataDefs, "MapsServers.xml")), "Local WMS")
        Dim lServer As New TileServer
        lServer.Start(New Uri(lWms.url).Port)
        Try
            Using lFrm As New frmShowMapCapabilities
                lFrm.mUrl = FunctionsWebMap.GetWmsWmtsCapabilitiesUrl(lWms.type, lWms.url, lWms.group, lWms.version)
                Raise(lFrm, "frmShowMapCapabilities_Load")
                Raise(lFrm, "cmnCooCopyToClipboard_Click")
                ' the capabilities document, indented
                Dim lText As String = Clipboard.GetText()
                Assert.StartsWith("<?xml", lText)
                Assert.Contains(vbNewLine & "        <Name>" & lWms.layer & "</Name>", lText)
            End Using
        Finally
            lServer.Stop()
        End Try
    End Sub

End Class
