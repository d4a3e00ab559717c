' Stand-in for Microsoft.WindowsAPICodePack.Shell.ShellFile, only its image properties
' (Properties.System.Image.*). There is no Windows shell here: the values are read from the image
' file's own header through FreeImage (header-only load), and stay empty where it has none.
Imports FreeImageAPI

Namespace Microsoft.WindowsAPICodePack.Shell

    Public Class ShellFile
        Public ReadOnly Property Properties As New ShellProperties

        Public Shared Function FromFilePath(path As String) As ShellFile
            If Not IO.File.Exists(path) Then Throw New IO.FileNotFoundException(path)
            Dim lFile As New ShellFile
            Dim lFif As FREE_IMAGE_FORMAT = FreeImage.GetFIFFromFilename(path)
            If lFif = FREE_IMAGE_FORMAT.FIF_UNKNOWN Then Return lFile
            Dim lDib As FIBITMAP = FreeImage.Load(lFif, path, FREE_IMAGE_LOAD_FLAGS.LOAD_NOPIXELS)
            If lDib.IsNull Then Return lFile
            Try
                With lFile.Properties.System.Image
                    .HorizontalSize.Value = FreeImage.GetWidth(lDib)
                    .VerticalSize.Value = FreeImage.GetHeight(lDib)
                    .BitDepth.Value = FreeImage.GetBPP(lDib)
                    ' Dots per metre to dots per inch.
                    If FreeImage.GetDotsPerMeterX(lDib) > 0 Then .HorizontalResolution.Value = FreeImage.GetDotsPerMeterX(lDib) * 0.0254
                    If FreeImage.GetDotsPerMeterY(lDib) > 0 Then .VerticalResolution.Value = FreeImage.GetDotsPerMeterY(lDib) * 0.0254
                End With
            Finally
                FreeImage.Unload(lDib)
            End Try
            Return lFile
        End Function
    End Class

    Public Class ShellProperties
        Public ReadOnly Property System As New ShellSystemProperties
    End Class

    Public Class ShellSystemProperties
        Public ReadOnly Property Image As New ShellImageProperties
    End Class

    Public Class ShellImageProperties
        Public ReadOnly Property HorizontalSize As New ShellProperty(Of UInteger?)
        Public ReadOnly Property VerticalSize As New ShellProperty(Of UInteger?)
        Public ReadOnly Property BitDepth As New ShellProperty(Of UInteger?)
        Public ReadOnly Property HorizontalResolution As New ShellProperty(Of Double?)
        Public ReadOnly Property VerticalResolution As New ShellProperty(Of Double?)
    End Class

    Public Class ShellProperty(Of T)
        Public Property Value As T
    End Class

End Namespace
