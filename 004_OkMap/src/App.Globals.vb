Option Strict On
Option Explicit On

Imports System.Globalization

' Global state of the program (the App module): the loaded preferences and data files, the
' measure units chosen in the preferences, the pens and fonts the maps draw with, the initial
' folders of the file dialogs and the values a wizard step hands to the next one (gTmp*).
Partial Module App

#Region " Data files and preferences "

    ''' <summary>
    ''' SetLanguage, GetCustomColors, SaveCustomColors and SetDirValuesPreferences all dereference
    ''' this field without a check, so the preferences must be loaded before any of them runs or a
    ''' NullReferenceException follows.
    ''' </summary>
    Friend gPreferences As XsdPreferences.preferences
    ''' <summary>The user interface languages the program has texts for.</summary>
    Friend gLanguages As New List(Of String) From {"en-US", "it-IT"}
    Friend gGpss As XsdGpss.gpss
    Friend gGpxLoads As XsdGpxLoads.gpxLoads
    Friend gGpxSaves As XsdGpxSaves.gpxSaves
    Friend gGdalLoads As XsdGdalLoads.gdalLoads
    Friend gGdalSaves As XsdGdalSaves.gdalSaves
    Friend gIndexedMaps As XsdIndexedMaps.indexedMaps
    Friend gIndexedGpxs As XsdIndexedGpxs.indexedGpxs
    Friend gMapsServers As XsdMapsServers.mapsServers
    ''' <summary>
    ''' One recent-files list per file kind. The five suffixes match the initDir entries okp, map,
    ''' gpx, top and pho that SetDirValuesPreferences rewrites.
    ''' </summary>
    Friend gRecentFilesPrj As XsdRecentFiles.recentFiles
    Friend gRecentFilesMap As XsdRecentFiles.recentFiles
    Friend gRecentFilesGpx As XsdRecentFiles.recentFiles
    Friend gRecentFilesTop As XsdRecentFiles.recentFiles
    Friend gRecentFilesPho As XsdRecentFiles.recentFiles
    ''' <summary>"|" followed by each GPX-like extension that a gpxLoad reads, each closed by "|".</summary>
    Friend gGpxLoadExtensions As String = ""
    ''' <summary>"|"-separated extensions and file-dialog filters of the formats read through GDAL.</summary>
    Friend cMapsGdal As String = ""
    Friend cMapsGdalFilter As String = ""
    ''' <summary>Projects opened in this session.</summary>
    Friend gProjects As New List(Of String)
    ''' <summary>The 3D viewer processes started by this session.</summary>
    Friend OkMap3DProcesses As New List(Of Process)

    ' The reference lists and the US culture live in Cartography.App, which part 001's code
    ' reads; these names are the same values.
    Friend ReadOnly Property gAppUSCultureInfo As CultureInfo
        Get
            ' Returns the same object that Cartography.App holds, so both modules parse with one
            ' culture. ExtractDecimalAfterKey passes it to Double.TryParse, so "course=12.5;"
            ' reads as 12.5 even when SetLanguage has given the thread a culture whose decimal
            ' separator is a comma.
            Return Cartography.App.gAppUSCultureInfo
        End Get
    End Property

    ''' <summary>
    ''' Both the getter and the setter go straight to Cartography.App's field, with no field of its
    ''' own here. Assigning a new datums object through this name replaces what the Cartography code
    ''' reads, and the change is seen at once.
    ''' </summary>
    Friend Property gDatums As Cartography.XsdDatums.datums
        Get
            Return Cartography.App.gDatums
        End Get
        Set(value As Cartography.XsdDatums.datums)
            Cartography.App.gDatums = value
        End Set
    End Property

    ''' <summary>
    ''' The same forwarding as gDatums: a read or write here is a read or write of
    ''' Cartography.App.gProjections.
    ''' </summary>
    Friend Property gProjections As Cartography.XsdProjections.projections
        Get
            Return Cartography.App.gProjections
        End Get
        Set(value As Cartography.XsdProjections.projections)
            Cartography.App.gProjections = value
        End Set
    End Property

    Friend Property gProjectionPresets As Cartography.XsdProjectionPresets.projectionPresets
        Get
            Return Cartography.App.gProjectionPresets
        End Get
        Set(value As Cartography.XsdProjectionPresets.projectionPresets)
            Cartography.App.gProjectionPresets = value
        End Set
    End Property

    Friend Property gConversionUnits As Cartography.XsdConversionUnits.conversionUnits
        Get
            Return Cartography.App.gConversionUnits
        End Get
        Set(value As Cartography.XsdConversionUnits.conversionUnits)
            Cartography.App.gConversionUnits = value
        End Set
    End Property

    ''' <summary>
    ''' The same forwarding again. Of the shared values, only gAppUSCultureInfo is read-only; the
    ''' five lists can be replaced from either module.
    ''' </summary>
    Friend Property gDemFtpFiles As Cartography.XsdDemFtpFiles.demFtpFiles
        Get
            Return Cartography.App.gDemFtpFiles
        End Get
        Set(value As Cartography.XsdDemFtpFiles.demFtpFiles)
            Cartography.App.gDemFtpFiles = value
        End Set
    End Property

#End Region

#Region " Folders "

    Friend gDirDem As String = ""
    Friend gDirPho As String = ""
    Friend gDirOSGeo4W As String = ""
    ''' <summary>The prerequisites command text written at the top of each OSGeo4W batch file.</summary>
    Friend gOSGeo4WPrerequisites As String = ""
    ''' <summary>DEM files in gDirDem, sorted, for BinarySearch.</summary>
    Friend gFileDem As New ArrayList
    ''' <summary>DEM files the download host offers, sorted, for BinarySearch.</summary>
    Friend gFileDemFtp As New ArrayList
    Friend gInitDirOkp As String = ""
    Friend gInitDirMap As String = ""
    Friend gInitDirGpx As String = ""
    Friend gInitDirTop As String = ""
    Friend gInitDirPho As String = ""
    Friend gInitDirShp As String = ""
    Friend gInitDirIex As String = ""
    ''' <summary>Folder of the web map tile cache, and the bytes it holds.</summary>
    Friend gCacheFolder As String = ""
    ''' <summary>
    ''' A Long because a tile cache can pass Integer's limit of 2,147,483,647 bytes, about 2 GB.
    ''' </summary>
    Friend gCurrentCacheSize As Long

#End Region

#Region " Measure units (SetMeasureUnits) "

    ''' <summary>
    ''' The defaults are metric. 1000 is the metres in a kilometre, matching the nick "km", while
    ''' the short distance and elevation use the metre itself, with scale 1.
    ''' </summary>
    Friend gDistanceScale As Double = 1000
    Friend gDistanceNick As String = "km"
    Friend gShortDistanceScale As Double = 1
    Friend gShortDistanceNick As String = "m"
    Friend gElevationScale As Double = 1
    Friend gElevationNick As String = "m"
    Friend gRateScale As Double = 1
    Friend gRateNick As String = "m/h"
    ''' <summary>
    ''' 1,000,000 is the square metres in a km², the square of the 1000 used for distance.
    ''' </summary>
    Friend gAreaScale As Double = 1000000
    Friend gAreaNick As String = "km²"
    Friend gSpeedScale As Double = 1000
    Friend gSpeedNick As String = "km/h"
    ''' <summary>
    ''' π/180, about 0.01745, is the radians in one degree. This matches the radian coordinates of
    ''' GeoCoordRad, while the nick shows degrees.
    ''' </summary>
    Friend gCourseScale As Double = Math.PI / 180
    Friend gCourseNick As String = "°"
    Friend gWeightScale As Double = 1
    Friend gWeightNick As String = "kg"
    Friend gTemperatureScale As Double = 1
    ''' <summary>
    ''' The only unit with an offset next to its scale. Celsius and Fahrenheit differ in their zero
    ''' point as well as their step, which a factor alone cannot express. The default pair, 1 and 0,
    ''' leaves a value unchanged.
    ''' </summary>
    Friend gTemperatureOffset As Double = 0
    Friend gTemperatureNick As String = "°C"

#End Region

#Region " Zoom presets of the map windows "

    ''' <summary>Web map zoom levels of the zoom menu (17 items).</summary>
    Friend gMapZoomWeb As Integer() = {2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18}
    ''' <summary>Raster map zoom percentages of the zoom menu (10 items).</summary>
    Friend gMapZoomRast As Integer() = {10, 25, 50, 75, 100, 150, 200, 300, 400, 800}
    ''' <summary>Vector map scales of the zoom menu in metres a pixel (16 items).</summary>
    Friend gMapZoomVect As Double() = {0.1, 0.25, 0.5, 1, 2, 5, 10, 20, 50, 100, 200, 500, 1000, 2000, 5000, 10000}

#End Region

#Region " Images the maps draw with (DefinePens) "

    ''' <summary>
    ''' Arrays declared without New stay Nothing until they are filled, so code reading them before
    ''' then must allow for Nothing.
    ''' </summary>
    Friend gLoadExts As String()
    Friend gSaveExts As String()
    Friend gLoadExtsNoEcw As String()
    Friend gLoadExts1 As String = ""
    Friend gLoadExts2 As String = ""
    Friend gSaveExts1 As String = ""
    Friend gSaveExts2 As String = ""

    ''' <summary>
    ''' These bitmaps, and the pens, fonts and brushes below, start as Nothing. Each wraps a GDI+
    ''' resource, so replacing one without calling Dispose on the old object leaves that resource
    ''' held until the finalizer runs.
    ''' </summary>
    Friend gBmpWpt As Bitmap
    Friend gBmpRte As Bitmap
    Friend gBmpTrkE As Bitmap
    Friend gBmpPho As Bitmap
    Friend gBmpRotPho As Bitmap
    Friend gBmpIco As Bitmap
    Friend gBmpNor As Bitmap
    Friend gBmpNav As Bitmap
    Friend gBmpCom As Bitmap
    Friend gBmpGeoRef As Bitmap
    Friend gBmpGeoRefWarn As Bitmap
    Friend gBmpRoutingStart As Bitmap
    Friend gBmpRoutingInter As Bitmap
    Friend gBmpRoutingEnd As Bitmap

    Friend gPenGrdLon As Pen
    Friend gPenGrdLat As Pen
    Friend gPenGrdRifLon As Pen
    Friend gPenGrdRifLat As Pen
    Friend gPenSubGrdLonLat As Pen
    Friend gPenGrdLonAlt As Pen
    Friend gPenGrdLatAlt As Pen
    Friend gPenSubGrdAlt As Pen
    Friend gPenRteL As Pen
    Friend gPenTrkL As Pen
    Friend gPenTrkB As Pen
    Friend gPenTop As Pen
    Friend gPenVct As Pen
    Friend gPenMap As Pen
    Friend gPenGpx As Pen
    Friend gPenDemAV As Pen
    Friend gPenDemNA As Pen
    Friend gPenDst As Pen
    Friend gPenDstV As Pen
    Friend gPenDstNV As Pen
    Friend gPenAre As Pen
    Friend gPenSca As Pen
    Friend gPenCom As Pen

    Friend gFonGrdLonLat As Font
    Friend gFonGrdAlt As Font
    Friend gFonWptT As Font
    Friend gFonRteT As Font
    Friend gFonTrkT As Font
    Friend gFonTopT As Font
    Friend gFonVctT As Font
    Friend gFonMapT As Font
    Friend gFonGpxT As Font
    Friend gFonDemAVT As Font
    Friend gFonDemNAT As Font
    Friend gFonDstT As Font
    Friend gFonAreT As Font
    Friend gFonSca As Font
    Friend gFonCom As Font
    Friend gFonGeoRef As Font

    Friend gBruGrdLonLat As SolidBrush
    Friend gBruBackGrdLonLat As SolidBrush
    Friend gBruGrdAlt As SolidBrush
    Friend gBruBackGrdAlt As SolidBrush
    Friend gBruWptT As SolidBrush
    Friend gBruRteT As SolidBrush
    Friend gBruTrkT As SolidBrush
    Friend gBruTopT As SolidBrush
    Friend gBruVctT As SolidBrush
    Friend gBruMapT As SolidBrush
    Friend gBruGpxT As SolidBrush
    Friend gBruDemAVT As SolidBrush
    Friend gBruDemNAT As SolidBrush
    Friend gBruDstT As SolidBrush
    Friend gBruAreT As SolidBrush
    Friend gBruAre As SolidBrush
    Friend gBruAreMap As SolidBrush
    Friend gBruAreGpx As SolidBrush
    Friend gBruAreDemAV As SolidBrush
    Friend gBruAreDemNA As SolidBrush
    Friend gBruAreaMap As SolidBrush
    Friend gBruSca As SolidBrush
    Friend gBruCom As SolidBrush
    Friend gBBruCom As SolidBrush
    Friend gBruGeoRef As SolidBrush
    Friend gBruBackGeoRef As SolidBrush

    ''' <summary>
    ''' Cursors.Hand and Cursors.SizeAll return the shared system cursors, so these two must not be
    ''' disposed like the drawing objects above.
    ''' </summary>
    Friend gCurDrag As Cursor = Cursors.Hand
    Friend gCurMove As Cursor = Cursors.SizeAll

#End Region

#Region " Printing "

    ''' <summary>
    ''' Module fields live for the whole run. The page and printer choices made for one print
    ''' therefore carry over to the next print in the same session.
    ''' </summary>
    Friend gPageSettings As New Printing.PageSettings
    Friend gPrinterSettings As New Printing.PrinterSettings
    Friend gPrintTitle As String = ""
    Friend gPrintTitleYN As Boolean
    Friend gPrintDateTime As Boolean
    Friend gPrintPageNumbers As Boolean
    Friend gPrintFitToPage As Boolean = True
    ''' <summary>
    ''' Fit to page starts on, and the print scale starts at 25000. Both keep whatever value was set
    ''' last.
    ''' </summary>
    Friend gPrintScalePrint As Double = 25000

#End Region

#Region " Undo and redo of GPS data changes (slots 0 to 14, used as a ring) "

    ''' <summary>
    ''' All three indexes start at 0. In the ring of slots 0 to 14, the slot after 14 is 0 again,
    ''' since (14 + 1) Mod 15 = 0.
    ''' </summary>
    Friend gRedoInd As Integer
    Friend gRedoMin As Integer
    Friend gRedoMax As Integer

#End Region

#Region " Values handed from a wizard or dialog step to the caller "

    ''' <summary>
    ''' These fields keep their last values between runs of a wizard. gTmpFirst, gTmpLast, gTmpEnd
    ''' and gTmpCancel start as False, and the texts start as "". A caller that relies on a start
    ''' value has to set it before the step runs.
    ''' </summary>
    Friend gTmpOperation As eOperation
    Friend gTmpFirst As Boolean
    Friend gTmpLast As Boolean
    Friend gTmpEnd As Boolean
    Friend gTmpCancel As Boolean
    Friend gTmpFilename As String = ""
    Friend gTmpInformation As String = ""
    Friend gTmpWktType As String = ""
    Friend gTmpProjectionPredef As String = ""
    Friend gTmpExportKmlExt22 As Boolean
    Friend gTmpExportKmlTransparency As Integer
    Friend gTmpExportKmlDrawOrder As Integer

#End Region

#Region " Licence and registration state (see App.Licence.vb) "

    Friend gMachineCode As String = ""
    Friend gMachineCode2 As String = ""
    Friend gRegistrationData As String = ""
    Friend gLicenseKey As String = ""
    Friend gLicenseCode As String = ""
    Friend gLicenseFile As String = ""
    Friend gReviewKey As String = ""
    Friend gValidationCode As String = ""
    Friend gUok34faq As String = ""
    Friend gUok34faq2 As String = ""
    Friend gUok34faq3 As String = ""
    Friend gWebAccessKey As String = ""
    Friend gWebAccessKey2 As String = ""
    Friend gWebAccessCredentials As String = ""
    Friend gIsSoftwareRegistered As Boolean = False
    ''' <summary>
    ''' Set once, when the module is first initialised. Called from here, GetExecutingAssembly
    ''' returns the assembly that contains this module, not the assembly of whichever code reads
    ''' gAssembly.
    ''' </summary>
    Friend gAssembly As Reflection.Assembly = Reflection.Assembly.GetExecutingAssembly()

#End Region

End Module
