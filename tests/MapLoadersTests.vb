Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Text
Imports Cartography
Imports Xunit

' Map formats that the map window loads and no other test covers.
Public Class MapLoadersTests

    ''' <summary>A string of a Visual Basic binary record: its length in two bytes, then its characters.</summary>
    Private Shared Sub WriteVbString(w As BinaryWriter, s As String)
        w.Write(CShort(s.Length))
        w.Write(Encoding.ASCII.GetBytes(s))
    End Sub

    <Fact>
    Public Sub GpsTrackMaker_WGS84MapPlacedByItsCornerAndSize()
        LoadDefs()
        Dim lDir As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(lDir)
        Dim lJpg As Byte()
        Using lBmp As New Bitmap(64, 64), lMs As New MemoryStream
            lBmp.Save(lMs, ImageFormat.Jpeg)
            lJpg = lMs.ToArray
        End Using
        Dim lFile As String = Path.Combine(lDir, "one.gtm")
        Using w As New BinaryWriter(File.Create(lFile))
            ' Header: version, code, seven bytes, seven counts (no waypoints, tracks or routes), bounds,
            ' one map, flags (Booleans in two bytes, the last one: map images follow), label size, four fonts.
            w.Write(CShort(211)) : w.Write(Encoding.ASCII.GetBytes("TrackMaker")) : w.Write(New Byte(6) {})
            For i As Integer = 1 To 7 : w.Write(0) : Next
            w.Write(12.0F) : w.Write(11.0F) : w.Write(46.0F) : w.Write(45.0F)
            w.Write(1) : w.Write(0) : w.Write(0.0F) : w.Write(0.0F)
            w.Write(CShort(0)) : w.Write(CShort(0)) : w.Write(0)
            For i As Integer = 1 To 4 : w.Write(CShort(0)) : Next
            w.Write(CShort(-1)) : w.Write(CShort(10))
            For i As Integer = 1 To 4 : WriteVbString(w, "") : Next
            ' Grid: geographic (1), datum 217 (WGS 84).
            w.Write(CShort(1)) : w.Write(0.0) : w.Write(0.0) : w.Write(1.0) : w.Write(0.0)
            w.Write(CShort(217)) : w.Write(6378137.0) : w.Write(1 / 298.257223563)
            w.Write(CShort(0)) : w.Write(CShort(0)) : w.Write(CShort(0))
            ' Map: name, comment, top-left corner 11 E 46 N, one degree wide and high.
            WriteVbString(w, "img.jpg") : WriteVbString(w, "")
            w.Write(11.0F) : w.Write(46.0F) : w.Write(1.0F) : w.Write(1.0F)
            w.Write(lJpg.Length) : w.Write(0.0F) : w.Write(0.0F) : w.Write(CByte(0)) : w.Write(CByte(0))
            w.Write(lJpg)
        End Using
        Dim lLoaded As MapAndImage = FunctionsMapLoad.LoadMapFromTrackMaker(lFile, True, True)
        Assert.Equal("WGS 84", lLoaded.lMap.datum.name)
        Assert.Equal("img.jpg", lLoaded.lMap.filename)
        Assert.True(File.Exists(Path.Combine(lDir, "img.jpg")))
        Dim lBottomRight As XsdMap.grefpntType = lLoaded.lMap.gref.grefpntCollection(1)
        Assert.Equal({64, 64, 12D, 45D}, {CDec(lBottomRight.x), CDec(lBottomRight.y), lBottomRight.lon, lBottomRight.lat})
    End Sub

End Class
