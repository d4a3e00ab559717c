Imports System.IO
Imports Xunit
Imports ImgFreeimage

' Part 003: images load, convert, rescale and save through ImgFreeimage over libfreeimage.
Public Class ImgFreeimageTests

    ''' <summary>
    ''' Builds a unique path in a shared subfolder of the temp directory. CreateDirectory does
    ''' nothing when the folder already exists. The "N" format gives the GUID as 32 hex digits with
    ''' no hyphens, so repeated or parallel runs each get a fresh name. Only a name is returned and
    ''' no file is created, which the last test relies on.
    ''' </summary>
    Private Shared Function TempFile(ext As String) As String
        Dim lDir As String = Path.Combine(Path.GetTempPath(), "ImgFreeimageTests")
        Directory.CreateDirectory(lDir)
        Return Path.Combine(lDir, Guid.NewGuid().ToString("N") & ext)
    End Function

    <Fact>
    Public Sub PngAndTiffLoadWithSizeDepthAndPixels()
        Dim lPng As String = TempFile(".png")
        Dim lTif As String = TempFile(".tif")
        ' Both images are created in memory from width, height and bits per pixel, then written to
        ' a path whose extension names the format. They are disposed before the same paths are
        ' opened again.
        Using lNew As New ImgFreeimage.ImgFreeimage(40, 30, 8)
            Assert.True(lNew.Save(lPng))
        End Using
        Using lNew As New ImgFreeimage.ImgFreeimage(40, 30, 24)
            Assert.True(lNew.Save(lTif))
        End Using

        ' Loading reads back both size and depth. The 8 bpp image keeps its depth through PNG and
        ' the 24 bpp image keeps its depth through TIFF, so neither save changes the depth in
        ' these cases.
        Using lImg As New ImgFreeimage.ImgFreeimage(lPng)
            Assert.Equal(New Size(40, 30), lImg.GetSize())
            Assert.Equal(8UI, lImg.GetBpp())
        End Using
        Using lImg As New ImgFreeimage.ImgFreeimage(lTif)
            Assert.Equal(New Size(40, 30), lImg.GetSize())
            Assert.Equal(24UI, lImg.GetBpp())
            ' A new image is white; it reaches System.Drawing as a Bitmap.
            Using lBmp As Bitmap = lImg.GetBitmap(New Rectangle(0, 0, 40, 30))
                Assert.Equal(40, lBmp.Width)
                ' The colours are compared through ToArgb because Color equality also weighs
                ' whether a colour is named. Color.White would then not equal the unnamed colour
                ' GetPixel returns, even with the same channels.
                Assert.Equal(Color.White.ToArgb(), lBmp.GetPixel(5, 5).ToArgb())
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub RescaledImageSavesAsJpegAndReadsBack()
        ' A 32-bit image saved as JPEG is written at 24 bits.
        Dim lJpg As String = TempFile(".jpg")
        Using lImg As New ImgFreeimage.ImgFreeimage(40, 30, 32)
            ' Rescale(50) halves each side, so 40x30 becomes 20x15, which the reload checks.
            lImg.Rescale(50)
            Assert.True(lImg.Save(lJpg, 96, 90))
        End Using
        Using lImg As New ImgFreeimage.ImgFreeimage(lJpg)
            Assert.Equal(New Size(20, 15), lImg.GetSize())
            Assert.Equal(24UI, lImg.GetBpp())
        End Using
    End Sub

    <Fact>
    Public Sub SixteenBitsAChannelImageSaves()
        ' A 2x2 PNG of 16 bits a channel (48 bpp) is saved as JPEG at 24 bits.
        Dim lPng As String = TempFile(".png")
        Dim lJpg As String = TempFile(".jpg")
        ' The PNG bytes are written as they are, so the 48 bpp depth comes from the file itself
        ' rather than from the constructor.
        File.WriteAllBytes(lPng, Convert.FromBase64String("iVBORw0KGgoAAAANSUhEUgAAAAIAAAACEAIAAACtREYwAAAAE0lEQVR42mMQMgmrmLUHQjIgcwB0VgmpCgp0MAAAAABJRU5ErkJggg=="))
        Using lImg As New ImgFreeimage.ImgFreeimage(lPng)
            Assert.Equal(48UI, lImg.GetBpp())
            ' Save with only a path must bring the 48 bpp image down to a depth JPEG holds, and
            ' the reload confirms 24.
            Assert.True(lImg.Save(lJpg))
        End Using
        Using lImg As New ImgFreeimage.ImgFreeimage(lJpg)
            Assert.Equal(24UI, lImg.GetBpp())
        End Using
    End Sub

    <Fact>
    Public Sub GeoTiffTagIsWrittenAndReadBack()
        Dim lTif As String = TempFile(".tif")
        ' All three doubles, the trailing zero included, must come back element for element.
        Dim lScale() As Double = {1.5, 2.5, 0}
        Using lImg As New ImgFreeimage.ImgFreeimage(8, 8, 24)
            ' FreeImage reads GeoTIFF tags back only where the GeoKeyDirectory is present.
            lImg.SetSingleTagMetadata(FunctionsFreeimage.SetImageMetadataTag("GeoKeyDirectory", New UShort() {1, 1, 0, 0}, 8, 34735, 3))
            ' The ID given here, 33550, is the one the reload checks on lTag.ID. The same array
            ' lScale is later compared by content with the value read back.
            lImg.SetSingleTagMetadata(FunctionsFreeimage.SetImageMetadataTag("GeoPixelScale", lScale, 8, 33550, 12))
            Assert.True(lImg.Save(lTif))
        End Using
        Using lImg As New ImgFreeimage.ImgFreeimage(lTif)
            Dim lTag As FunctionsFreeimage.ImageMetadata =
                lImg.GetImageMetadata().Cast(Of FunctionsFreeimage.ImageMetadata)().Single(Function(t) t.Key = "GeoPixelScale")
            Assert.Equal(33550US, lTag.ID)
            ' Assert.Equal on two arrays compares them element by element, so order and count both
            ' matter.
            Assert.Equal(lScale, CType(lTag.Value, Double()))
        End Using
    End Sub

    <Fact>
    Public Sub GeotaggedJpegReadsItsPositionBack()
        ' The position goes into the JPEG's Exif block: written anew the first time, then replaced.
        Dim lJpg As String = TempFile(".jpg")
        Using lImg As New ImgFreeimage.ImgFreeimage(8, 8, 24)
            Assert.True(lImg.Save(lJpg))
        End Using
        ' Positive coordinates go in first and negative ones second. The reload must show only the
        ' second pair, which proves the second call replaced the block instead of adding another.
        FunctionsFreeimage.SetJpegGpsPosition(lJpg, 9.19, 45.4642)
        FunctionsFreeimage.SetJpegGpsPosition(lJpg, -70.6, -33.5)
        Using lImg As New ImgFreeimage.ImgFreeimage(lJpg)
            Dim lMeta As FunctionsFreeimage.SpecificMetadata = lImg.GetSpecificMetadata()
            Assert.Equal({"W", "S"}, {lMeta.lonRef, lMeta.latRef})
            ' The expected values are Decimal literals holding magnitudes only. With lon -70.6 and
            ' lat -33.5, the sign moves into the references W and S, and the numbers read back as
            ' 70.6 and 33.5.
            Assert.Equal({70.6D, 33.5D}, {lMeta.lon, lMeta.lat})
        End Using
    End Sub

    <Fact>
    Public Sub ExtensionsAreThoseTheLibraryReports()
        ' With no argument the list holds the common raster formats and ends with "ecw". Passing
        ' False returns a list without "ecw".
        Dim lLoad() As String = FunctionsFreeimage.GetLoadExtensions()
        For Each lExt As String In {"png", "tif", "jpg", "bmp", "gif"}
            Assert.Contains(lExt, lLoad)
        Next
        Assert.Equal("ecw", lLoad.Last())
        Assert.DoesNotContain("ecw", FunctionsFreeimage.GetLoadExtensions(False))
        ' The raster formats the program saves are ones the library reads back.
        For Each lExt As String In FunctionsFreeimage.GetSaveExtensions().Except({"wmf", "emf"})
            Assert.Contains(lExt, lLoad)
        Next
        ' Construction from a path with an unknown extension throws a plain Exception with this
        ' message. The file does not exist, since TempFile creates none, so the extension is
        ' rejected on its own.
        Dim lEx As Exception = Assert.Throws(Of Exception)(Function() New ImgFreeimage.ImgFreeimage(TempFile(".xyz")))
        Assert.Equal("Extension not allowed.", lEx.Message)
    End Sub

End Class
