Imports System.Globalization

''' <summary>
''' Shared state of the Cartography library: the definitions the program loads at start from its
''' defs folder (conversion units, datums, projections, projection presets, DEM download list) and
''' the constants the library's functions share.
''' </summary>
Public Module App

    ' SRTM elevation tiles
    Public Const cExtDem As String = ".hgt"

    ' DEM files read by GdalDemManager (lower case, with the leading dot)
    Public ReadOnly cExtGdalDemManager As String() = {".asc"}

    ' Output formats offered for gdalsrsinfo (-o) and gdalinfo (--wkt_format)
    Public ReadOnly cWktTypeForGdalsrsinfo As String() = {"default", "all", "wkt_all", "proj4", "wkt1", "wkt_simple", "wkt_noct", "wkt_esri", "wkt2", "wkt2_2015", "wkt2_2018", "mapinfo", "xml", "PROJJSON"}
    Public ReadOnly cWktTypeForGdalinfo As String() = {"WKT1", "WKT2", "WKT2_2015", "WKT2_2018"}

    ' Numbers in files and web requests are written and read in US format
    Public gAppUSCultureInfo As CultureInfo = New CultureInfo("en-US")

    ' Definitions loaded at start
    Public gConversionUnits As XsdConversionUnits.conversionUnits
    Public gDatums As XsdDatums.datums
    Public gProjections As XsdProjections.projections
    Public gProjectionPresets As XsdProjectionPresets.projectionPresets
    Public gDemFtpFiles As XsdDemFtpFiles.demFtpFiles

End Module
