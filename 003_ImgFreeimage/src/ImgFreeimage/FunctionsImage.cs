namespace ImgFreeimage;


public sealed class FunctionsImage
{
    /// <summary>
    /// The product is formed in 64-bit arithmetic: 8192 × 1024 × 1024 = 8,589,934,592 bytes.
    /// </summary>
    public const ulong cMaxImageMemoryUsage = (ulong) 8192L * 1024L * 1024L;     // 8 GiB.

    /// <summary>
    /// This function returns an assorted struct containing relevant details about the
    /// provided image. It does not load the image.
    /// </summary>
    public static HeaderOnlyImageInfo GetImageProperties(string filePath)
    {
        HeaderOnlyImageInfo returnedStruct = default(HeaderOnlyImageInfo);

        Microsoft.WindowsAPICodePack.Shell.ShellFile shellFile;
        shellFile = Microsoft.WindowsAPICodePack.Shell.ShellFile.FromFilePath(filePath);

        // Each shell property is nullable. A missing width, height or bit depth leaves that field
        // at its default, so width and height become 0 and bit depth stays null.
        if (shellFile.Properties.System.Image.HorizontalSize.Value.HasValue)
            returnedStruct.Width = (uint) shellFile.Properties.System.Image.HorizontalSize.Value.Value;

        if (shellFile.Properties.System.Image.VerticalSize.Value.HasValue)
            returnedStruct.Height = (uint) shellFile.Properties.System.Image.VerticalSize.Value.Value;
            
        if (shellFile.Properties.System.Image.BitDepth.Value.HasValue)
            returnedStruct.BitsPerPixel = (uint) shellFile.Properties.System.Image.BitDepth.Value.Value;

        returnedStruct.HorizontalDPI = shellFile.Properties.System.Image.HorizontalResolution.Value;
        returnedStruct.VerticalDPI = shellFile.Properties.System.Image.VerticalResolution.Value;

        // The estimate is computed only when the shell reported a bit depth and both dimensions
        // are nonzero. Otherwise EstimatedBytesFreeImage stays null.
        if (returnedStruct.BitsPerPixel != null  &&  returnedStruct.Width > 0  &&  returnedStruct.Height > 0)
        {
            // Note:   The underlying pixel data / scanline size of each uncompressed FreeImage Bitmap is
            // a multiple of 4 bytes.

            ulong UnderlyingPixelDataScanlineWidthInBytes = checked((
                    (
                            ((ulong) returnedStruct.Width * returnedStruct.BitsPerPixel.Value)  +  31UL
                        )
                        / 32UL
                )
                * 4UL);
            
            // Worked example: a 1000-pixel-wide 24-bit row is (24000 + 31) / 32 * 4 = 3000 bytes,
            // and times 800 rows gives 2,400,000 bytes. The checked multiplications throw
            // OverflowException rather than wrapping.
            returnedStruct.EstimatedBytesFreeImage = checked(UnderlyingPixelDataScanlineWidthInBytes
                    * returnedStruct.Height);
        }

        return returnedStruct;
    }


    /// <summary>
    /// Struct containing relevant details about a provided image. It does not load the image.
    /// </summary>
    public struct HeaderOnlyImageInfo
    {
        public uint Width;
        public uint Height;
        public uint? BitsPerPixel;
        public ulong?  EstimatedBytesFreeImage;
        public double? HorizontalDPI;
        public double? VerticalDPI;
    }
}
