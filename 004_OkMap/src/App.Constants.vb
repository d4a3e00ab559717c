Option Strict On
Option Explicit On

' Constants of the global App module: file extensions and the default value of every
' preference (cPrefDefault*). SetDefaultValuePreferences (App.vb) fills a missing preference
' from these, and the preferences window's "restore defaults" reads them. Paths hold the tokens
' $ProgramFiles$ (the install folder, DirParent of the exe folder) and $ApplicationData$ (the
' per-user data folder); SetDirValuesPreferences replaces them. Colours are RGB triplets, fonts
' are sized in millimetres (GpxStyleToFont). Reference-type defaults are properties that hand
' out a new object each time, so a preference never shares its object with another one.
Partial Module App

#Region " File extensions "

    ''' <summary>
    ''' Every extension keeps its leading dot, so it can be appended directly to a base name. For
    ''' example, SplitContainerPlus builds "&lt;name&gt;.xml" or "&lt;name&gt;_&lt;key&gt;.xml" from
    ''' cExtXml.
    ''' </summary>
    Friend Const cExtOkm As String = ".okm"
    Friend Const cExtOkp As String = ".okp"
    Friend Const cExtGpx As String = ".gpx"
    Friend Const cExtTop As String = ".top"
    Friend Const cExtPho As String = ".pho"
    ''' <summary>
    ''' cExtOruxMaps1 below holds the same ".xml" text, so a test on cExtXml alone also matches the
    ''' second part of an OruxMaps name.
    ''' </summary>
    Friend Const cExtXml As String = ".xml"
    Friend Const cExtKml As String = ".kml"
    Friend Const cExtKmz As String = ".kmz"
    Friend Const cExtEkmz As String = ".ekmz"
    Friend Const cExtJnx As String = ".jnx"
    Friend Const cExtEcw As String = ".ecw"
    ''' <summary>
    ''' Both spellings are kept, so a check for TIFF images has to accept either constant.
    ''' </summary>
    Friend Const cExtTif As String = ".tif"
    Friend Const cExtTiff As String = ".tiff"
    Friend Const cExtJpg As String = ".jpg"
    Friend Const cExtPng As String = ".png"
    Friend Const cExtBmp As String = ".bmp"
    Friend Const cExtGif As String = ".gif"
    ''' <summary>
    ''' Each world-file extension is built from the first and last letters of one image extension
    ''' plus "w": tif→tfw, jpg→jgw, png→pgw, gif→gfw, bmp→bpw.
    ''' </summary>
    Friend Const cExtTfw As String = ".tfw"
    Friend Const cExtJgw As String = ".jgw"
    Friend Const cExtPgw As String = ".pgw"
    Friend Const cExtGfw As String = ".gfw"
    Friend Const cExtBpw As String = ".bpw"
    Friend Const cExtZip As String = ".zip"
    Friend Const cExtTxt As String = ".txt"
    Friend Const cExtHtm As String = ".htm"
    Friend Const cExtHgt As String = ".hgt"
    ''' <summary>
    ''' The .dbf, .shp, .shx and .prj extensions are the members of one shapefile, which shares a
    ''' single base name across its files.
    ''' </summary>
    Friend Const cExtDbf As String = ".dbf"
    Friend Const cExtShp As String = ".shp"
    Friend Const cExtShx As String = ".shx"
    Friend Const cExtPrj As String = ".prj"
    ''' <summary>
    ''' The constant names give the format and the value gives the extension, which is not always
    ''' the same word. cExtOziMap is ".map" and cExtRmap is ".sqlitedb", while ".rmap" belongs to
    ''' cExtCompeGpsTwoNav.
    ''' </summary>
    Friend Const cExtOziMap As String = ".map"
    Friend Const cExtCompeGps As String = ".imp"
    Friend Const cExtCompeGpsTwoNav As String = ".rmap"
    Friend Const cExtGpsTrackMaker As String = ".gtm"
    Friend Const cExtGpsTuner As String = ".gmi"
    Friend Const cExtRmap As String = ".sqlitedb"
    Friend Const cExtMBTiles As String = ".mbtiles"
    ''' <summary>
    ''' All extensions here are lower case, so comparing them with a file name needs a
    ''' case-insensitive test or a lower-cased name.
    ''' </summary>
    Friend Const cExtSat As String = ".sat"
    ' An OruxMaps map is the file name followed by these two parts, e.g. "Alps.otrk2.xml".
    Friend Const cExtOruxMaps0 As String = ".otrk2"
    ''' <summary>
    ''' The full suffix is cExtOruxMaps0 followed by cExtOruxMaps1. Path.GetExtension on
    ''' "Alps.otrk2.xml" returns only ".xml", so recognizing the format needs both parts.
    ''' </summary>
    Friend Const cExtOruxMaps1 As String = ".xml"

    ''' <summary>Extensions of the photos that can be placed on a map (lower case).</summary>
    Friend ReadOnly cPhotoExts As String() = {".jpg", ".jpeg", ".tif", ".tiff", ".png"}

    ''' <summary>Map files the 3D viewer can take as a texture.</summary>
    ' The image types the 3D viewer reads (WPF's decoders), compared with the map image's extension.
    Friend ReadOnly c3DMapsExt As String() = {".bmp", ".gif", ".jpg", ".jpeg", ".png", ".tif", ".tiff"}

    ''' <summary>The type of a loaded map that comes from a maps server (the others are local files).</summary>
    Friend Const cTypeWebMap As String = "webmap"

#End Region

#Region " Preference defaults "

    ''' <summary>A 3 mm Arial, normal weight and style: the default of every text preference.</summary>
    Private Function NewDefaultFont() As Cartography.XsdGpxStyle.fontType
        ' A fresh fontType is built on each call, so two text preferences filled from the defaults
        ' never share one object. Editing the font of one of them leaves the others unchanged.
        Dim lFont As New Cartography.XsdGpxStyle.fontType
        lFont.family.face = "Arial"
        ' In Visual Basic the D suffix marks a Decimal literal, so the size is the Decimal 3, not
        ' a Double. The same holds for the D line widths and opacities below.
        lFont.size = 3D
        lFont.weight = Cartography.XsdGpxStyle.weightType.normal
        lFont.style = Cartography.XsdGpxStyle.styleType.normal
        Return lFont
    End Function

    ''' <summary>
    ''' Every fontType default in this module returns NewDefaultFont, so all text preferences start
    ''' from the same 3 mm Arial. Changing that function changes all of them at once.
    ''' </summary>
    Friend ReadOnly Property cPrefDefaultAltProfileBarFillColor As Byte()
        Get
            Return New Byte() {200, 200, 255}
        End Get
    End Property
    Friend ReadOnly Property cPrefDefaultAltProfileCommentsLineLineColor As Byte()
        Get
            Return New Byte() {128, 128, 128}
        End Get
    End Property
    ''' <summary>
    ''' Line widths are Decimal values; whole-number widths such as 1 or 2 dominate here, and 2 is
    ''' the most common default in this module.
    ''' </summary>
    Friend Const cPrefDefaultAltProfileCommentsLineLineWidth As Decimal = 2D
    ''' <summary>
    ''' A count of pixels and a number of rows for the profile comments. Both are whole numbers,
    ''' unlike the Decimal widths next to them.
    ''' </summary>
    Friend Const cPrefDefaultAltProfileCommentsPixels As Integer = 20
    Friend Const cPrefDefaultAltProfileCommentsRows As Integer = 3
    Friend ReadOnly Property cPrefDefaultAltProfileCommentsTextColor As Byte()
        Get
            Return New Byte() {0, 0, 0}
        End Get
    End Property
    Friend ReadOnly Property cPrefDefaultAltProfileCommentsTextFont As Cartography.XsdGpxStyle.fontType
        Get
            Return NewDefaultFont()
        End Get
    End Property
    Friend ReadOnly Property cPrefDefaultAltProfileDemLineLineColor As Byte()
        Get
            Return New Byte() {0, 160, 0}
        End Get
    End Property
    Friend Const cPrefDefaultAltProfileDemLineLineWidth As Decimal = 2D
    Friend ReadOnly Property cPrefDefaultAltProfileGradientBottom As Byte()
        Get
            Return New Byte() {220, 230, 240}
        End Get
    End Property
    Friend ReadOnly Property cPrefDefaultAltProfileGradientTop As Byte()
        Get
            Return New Byte() {255, 255, 255}
        End Get
    End Property
    Friend ReadOnly Property cPrefDefaultAltProfileGridLineColor As Byte()
        Get
            Return New Byte() {128, 128, 128}
        End Get
    End Property
    Friend Const cPrefDefaultAltProfileGridLineWidth As Decimal = 1D
    Friend ReadOnly Property cPrefDefaultAltProfileLabelsTextColor As Byte()
        Get
            Return New Byte() {0, 0, 0}
        End Get
    End Property
    Friend ReadOnly Property cPrefDefaultAltProfileLabelsTextFont As Cartography.XsdGpxStyle.fontType
        Get
            Return NewDefaultFont()
        End Get
    End Property
    Friend ReadOnly Property cPrefDefaultAltProfileLineLineColor As Byte()
        Get
            Return New Byte() {0, 0, 255}
        End Get
    End Property
    Friend Const cPrefDefaultAltProfileLineLineWidth As Decimal = 2D
    Friend ReadOnly Property cPrefDefaultAltProfilePointsLineColor As Byte()
        Get
            Return New Byte() {255, 0, 0}
        End Get
    End Property
    Friend Const cPrefDefaultAltProfilePointsLineWidth As Decimal = 2D
    ''' <summary>
    ''' The two proximity defaults have the same value, 100, as do the
    ''' NavigationProximityWptDistance and WaypointSoundDistance defaults.
    ''' </summary>
    Friend Const cPrefDefaultAltProfileProximityTop As Decimal = 100D
    Friend Const cPrefDefaultAltProfileProximityWpt As Decimal = 100D
    Friend ReadOnly Property cPrefDefaultAltProfileTitleTextColor As Byte()
        Get
            Return New Byte() {0, 0, 0}
        End Get
    End Property
    Friend ReadOnly Property cPrefDefaultAltProfileTitleTextFont As Cartography.XsdGpxStyle.fontType
        Get
            Return NewDefaultFont()
        End Get
    End Property
    Friend ReadOnly Property cPrefDefaultAltProfileZeroLineLineColor As Byte()
        Get
            Return New Byte() {128, 128, 128}
        End Get
    End Property
    Friend Const cPrefDefaultAltProfileZeroLineLineWidth As Decimal = 2D
    ''' <summary>
    ''' The decimal count sets how many digits follow the point. With 3, an area of 1.23456 km² is
    ''' shown as 1.235.
    ''' </summary>
    Friend Const cPrefDefaultAreaDecimal As Integer = 3
    ''' <summary>
    ''' The numeric id and the unit text are separate defaults that describe the same unit.
    ''' AreaIdUnit and DistanceIdUnit share the id 9036, while their texts are "km²" and "km".
    ''' </summary>
    Friend Const cPrefDefaultAreaIdUnit As Integer = 9036
    Friend ReadOnly Property cPrefDefaultAreaLineColor As Byte()
        Get
            Return New Byte() {128, 0, 128}
        End Get
    End Property
    Friend Const cPrefDefaultAreaLineWidth As Decimal = 2D
    Friend ReadOnly Property cPrefDefaultAreaTextColor As Byte()
        Get
            Return New Byte() {0, 0, 0}
        End Get
    End Property
    Friend ReadOnly Property cPrefDefaultAreaTextFont As Cartography.XsdGpxStyle.fontType
        Get
            Return NewDefaultFont()
        End Get
    End Property
    ''' <summary>
    ''' The "²" is not ASCII, so this source file must be saved in an encoding that keeps it, or the
    ''' default text changes.
    ''' </summary>
    Friend Const cPrefDefaultAreaUnit As String = "km²"
    ''' <summary>
    ''' For each compass state the Color1 and Color2 defaults are identical: Failed, Fix and NoFix
    ''' each repeat the same triplet in both numbers.
    ''' </summary>
    Friend ReadOnly Property cPrefDefaultCompassBackgroundColor1Failed As Byte()
        Get
            Return New Byte() {255, 128, 128}
        End Get
    End Property
    Friend ReadOnly Property cPrefDefaultCompassBackgroundColor1Fix As Byte()
        Get
            Return New Byte() {160, 255, 160}
        End Get
    End Property
    Friend ReadOnly Property cPrefDefaultCompassBackgroundColor1NoFix As Byte()
        Get
            Return New Byte() {255, 255, 160}
        End Get
    End Property
    Friend ReadOnly Property cPrefDefaultCompassBackgroundColor2Failed As Byte()
        Get
            Return New Byte() {255, 128, 128}
        End Get
    End Property
    Friend ReadOnly Property cPrefDefaultCompassBackgroundColor2Fix As Byte()
        Get
            Return New Byte() {160, 255, 160}
        End Get
    End Property
    Friend ReadOnly Property cPrefDefaultCompassBackgroundColor2NoFix As Byte()
        Get
            Return New Byte() {255, 255, 160}
        End Get
    End Property
    Friend ReadOnly Property cPrefDefaultCompassBorderColor As Byte()
        Get
            Return New Byte() {64, 64, 64}
        End Get
    End Property
    Friend Const cPrefDefaultCompassBorderWidth As Integer = 2
    Friend ReadOnly Property cPrefDefaultCompassCardinalPointsTextColor As Byte()
        Get
            Return New Byte() {0, 0, 0}
        End Get
    End Property
    Friend ReadOnly Property cPrefDefaultCompassCardinalPointsTextFont As Cartography.XsdGpxStyle.fontType
        Get
            Return NewDefaultFont()
        End Get
    End Property
    Friend ReadOnly Property cPrefDefaultCompassCenterColor As Byte()
        Get
            Return New Byte() {64, 64, 64}
        End Get
    End Property
    Friend ReadOnly Property cPrefDefaultCompassMarksColor As Byte()
        Get
            Return New Byte() {0, 0, 0}
        End Get
    End Property
    ''' <summary>
    ''' Each needle has an A and a B colour. The B colour of both needles defaults to white, while
    ''' the A colours differ.
    ''' </summary>
    Friend ReadOnly Property cPrefDefaultCompassNeedle1AColor As Byte()
        Get
            Return New Byte() {255, 0, 0}
        End Get
    End Property
    Friend ReadOnly Property cPrefDefaultCompassNeedle1BColor As Byte()
        Get
            Return New Byte() {255, 255, 255}
        End Get
    End Property
    Friend ReadOnly Property cPrefDefaultCompassNeedle2AColor As Byte()
        Get
            Return New Byte() {0, 0, 255}
        End Get
    End Property
    Friend ReadOnly Property cPrefDefaultCompassNeedle2BColor As Byte()
        Get
            Return New Byte() {255, 255, 255}
        End Get
    End Property
    Friend Const cPrefDefaultCompassNeedlesWidth As Integer = 3
    Friend Const cPrefDefaultCourseDecimal As Integer = 1
    ''' <summary>
    ''' The default course id equals cPrefDefaultCourseIdUnitDeg and goes with the "°" text below.
    ''' The radian id sits one below it.
    ''' </summary>
    Friend Const cPrefDefaultCourseIdUnit As Integer = 9102
    Friend Const cPrefDefaultCourseIdUnitDeg As Integer = 9102
    Friend Const cPrefDefaultCourseIdUnitRad As Integer = 9101
    Friend Const cPrefDefaultCourseUnit As String = "°"
    Friend Const cPrefDefaultDemAvDirectoryOthersSubdir As Boolean = True
    ''' <summary>
    ''' This default is lower case "bilinear", while the tiling resize filter default is "Bilinear".
    ''' Code that reads each one must expect its own spelling.
    ''' </summary>
    Friend Const cPrefDefaultDemAvInterpolation As String = "bilinear"
    Friend ReadOnly Property cPrefDefaultDemAvLineColor As Byte()
        Get
            Return New Byte() {0, 160, 0}
        End Get
    End Property
    Friend Const cPrefDefaultDemAvLineWidth As Decimal = 2D
    Friend Const cPrefDefaultDemAvPriority As String = "SRTM"
    Friend ReadOnly Property cPrefDefaultDemAvTextColor As Byte()
        Get
            Return New Byte() {0, 0, 0}
        End Get
    End Property
    Friend ReadOnly Property cPrefDefaultDemAvTextFont As Cartography.XsdGpxStyle.fontType
        Get
            Return NewDefaultFont()
        End Get
    End Property
    Friend ReadOnly Property cPrefDefaultDemNaLineColor As Byte()
        Get
            Return New Byte() {255, 0, 0}
        End Get
    End Property
    Friend Const cPrefDefaultDemNaLineWidth As Decimal = 2D
    Friend ReadOnly Property cPrefDefaultDemNaTextColor As Byte()
        Get
            Return New Byte() {0, 0, 0}
        End Get
    End Property
    Friend ReadOnly Property cPrefDefaultDemNaTextFont As Cartography.XsdGpxStyle.fontType
        Get
            Return NewDefaultFont()
        End Get
    End Property
    ''' <summary>
    ''' Both distance corrections are on by default.
    ''' </summary>
    Friend Const cPrefDefaultDistanceConsiderCurvature As Boolean = True
    Friend Const cPrefDefaultDistanceConsiderRefraction As Boolean = True
    ''' <summary>
    ''' With 3 decimals, a distance of 12.3456 km is shown as 12.346 km.
    ''' </summary>
    Friend Const cPrefDefaultDistanceDecimal As Integer = 3
    Friend Const cPrefDefaultDistanceIdUnit As Integer = 9036
    Friend ReadOnly Property cPrefDefaultDistanceLineColor As Byte()
        Get
            Return New Byte() {255, 128, 0}
        End Get
    End Property
    Friend Const cPrefDefaultDistanceLineWidth As Decimal = 2D
    Friend ReadOnly Property cPrefDefaultDistanceNotVisLineColor As Byte()
        Get
            Return New Byte() {255, 0, 0}
        End Get
    End Property
    Friend Const cPrefDefaultDistanceNotVisLineWidth As Decimal = 2D
    Friend ReadOnly Property cPrefDefaultDistanceTextColor As Byte()
        Get
            Return New Byte() {0, 0, 0}
        End Get
    End Property
    Friend ReadOnly Property cPrefDefaultDistanceTextFont As Cartography.XsdGpxStyle.fontType
        Get
            Return NewDefaultFont()
        End Get
    End Property
    Friend Const cPrefDefaultDistanceUnit As String = "km"
    Friend ReadOnly Property cPrefDefaultDistanceVisLineColor As Byte()
        Get
            Return New Byte() {0, 160, 0}
        End Get
    End Property
    Friend Const cPrefDefaultDistanceVisLineWidth As Decimal = 2D
    ''' <summary>
    ''' With 0 decimals, an elevation of 1234.6 m is shown with no fractional part.
    ''' </summary>
    Friend Const cPrefDefaultElevationDecimal As Integer = 0
    Friend Const cPrefDefaultElevationIdUnit As Integer = 9001
    Friend Const cPrefDefaultElevationUnit As String = "m"
    Friend Const cPrefDefaultGeneralAskBeforeExit As Boolean = True
    ''' <summary>
    ''' The angle brackets are part of the stored value. A comparison must include them:
    ''' "&lt;confirm&gt;", not "confirm".
    ''' </summary>
    Friend Const cPrefDefaultGeneralBehaviorOnFileOutsideChanged As String = "<confirm>"
    Friend Const cPrefDefaultGeneralBehaviorOnLoadingGpx As String = "<none>"
    Friend Const cPrefDefaultGeneralCheckNewVersion As Boolean = False
    ''' <summary>
    ''' Like the colour and font defaults, this hands out a new customColorsType on each read, so
    ''' the preferences never share a default object.
    ''' </summary>
    Friend ReadOnly Property cPrefDefaultGeneralCustomcolors As XsdPreferences.customColorsType
        Get
            Return New XsdPreferences.customColorsType
        End Get
    End Property
    Friend Const cPrefDefaultGeneralDefBoxCoordTab As Integer = 0
    ''' <summary>
    ''' The default hemispheres are single letters, east and north.
    ''' </summary>
    Friend Const cPrefDefaultGeneralDefEastWest As String = "E"
    Friend Const cPrefDefaultGeneralDefNorthSouth As String = "N"
    Friend Const cPrefDefaultGeneralFileManagerOnStartup As Boolean = True
    Friend Const cPrefDefaultGeneralGPSWithProprietaryProtocol As Boolean = False
    Friend ReadOnly Property cPrefDefaultGeneralGridEastLineColor As Byte()
        Get
            Return New Byte() {0, 128, 255}
        End Get
    End Property
    Friend Const cPrefDefaultGeneralGridEastLineWidth As Decimal = 1D
    Friend ReadOnly Property cPrefDefaultGeneralGridLatlineColor As Byte()
        Get
            Return New Byte() {128, 128, 128}
        End Get
    End Property
    Friend Const cPrefDefaultGeneralGridLatlineWidth As Decimal = 1D
    Friend Const cPrefDefaultGeneralGridLonLatCoordFormat As Integer = 0
    Friend ReadOnly Property cPrefDefaultGeneralGridLonLatLabFillColor As Byte()
        Get
            Return New Byte() {255, 255, 255}
        End Get
    End Property
    Friend ReadOnly Property cPrefDefaultGeneralGridLonLatLabTextColor As Byte()
        Get
            Return New Byte() {128, 128, 128}
        End Get
    End Property
    Friend ReadOnly Property cPrefDefaultGeneralGridLonLatLabTextFont As Cartography.XsdGpxStyle.fontType
        Get
            Return NewDefaultFont()
        End Get
    End Property
    Friend ReadOnly Property cPrefDefaultGeneralGridLonlineColor As Byte()
        Get
            Return New Byte() {128, 128, 128}
        End Get
    End Property
    Friend Const cPrefDefaultGeneralGridLonlineWidth As Decimal = 1D
    Friend ReadOnly Property cPrefDefaultGeneralGridMetLabFillColor As Byte()
        Get
            Return New Byte() {255, 255, 255}
        End Get
    End Property
    Friend ReadOnly Property cPrefDefaultGeneralGridMetLabTextColor As Byte()
        Get
            Return New Byte() {0, 0, 0}
        End Get
    End Property
    Friend ReadOnly Property cPrefDefaultGeneralGridMetLabTextFont As Cartography.XsdGpxStyle.fontType
        Get
            Return NewDefaultFont()
        End Get
    End Property
    Friend ReadOnly Property cPrefDefaultGeneralGridNorthLineColor As Byte()
        Get
            Return New Byte() {0, 128, 255}
        End Get
    End Property
    Friend Const cPrefDefaultGeneralGridNorthLineWidth As Decimal = 1D
    Friend ReadOnly Property cPrefDefaultGeneralGridStdLatLineColor As Byte()
        Get
            Return New Byte() {255, 0, 0}
        End Get
    End Property
    Friend Const cPrefDefaultGeneralGridStdLatLineWidth As Decimal = 2D
    Friend ReadOnly Property cPrefDefaultGeneralGridStdLonLineColor As Byte()
        Get
            Return New Byte() {255, 0, 0}
        End Get
    End Property
    Friend Const cPrefDefaultGeneralGridStdLonLineWidth As Decimal = 2D
    ''' <summary>
    ''' Home defaults to latitude 0 and longitude 0, with Decimal literals.
    ''' </summary>
    Friend Const cPrefDefaultGeneralHomeLat As Decimal = 0D
    Friend Const cPrefDefaultGeneralHomeLon As Decimal = 0D
    ''' <summary>
    ''' The language default is a culture name in the language-region form.
    ''' </summary>
    Friend Const cPrefDefaultGeneralLanguage As String = "en-US"
    Friend Const cPrefDefaultGeneralMapSettingsOnLoad As Boolean = True
    Friend Const cPrefDefaultGeneralReceiveOkMapRemoteDataOnStartup As Boolean = False
    Friend Const cPrefDefaultGeneralRestoreLastSessionOnStartup As Boolean = False
    Friend Const cPrefDefaultGeneralStatusbarMode As Integer = 0
    ''' <summary>
    ''' "light" matches neither "dark" nor "auto" in FunctionsTheme.IsDarkTheme, so a fresh
    ''' preferences file starts with the designer colours.
    ''' </summary>
    Friend Const cPrefDefaultGeneralTheme As String = "light"
    Friend Const cPrefDefaultGeneralUndoRedoOnGpxChanges As Boolean = True
    ''' <summary>
    ''' Each angle format has its own decimal count: 6 for degrees (45.123456), 4 for the minutes of
    ''' a degrees-minutes value, 2 for the seconds of a degrees-minutes-seconds value, and 8 for
    ''' radians.
    ''' </summary>
    Friend Const cPrefDefaultGeneralViewDecimalDeg As Integer = 6
    Friend Const cPrefDefaultGeneralViewDecimalMet As Integer = 1
    Friend Const cPrefDefaultGeneralViewDecimalMin As Integer = 4
    Friend Const cPrefDefaultGeneralViewDecimalRad As Integer = 8
    Friend Const cPrefDefaultGeneralViewDecimalSec As Integer = 2
    ''' <summary>
    ''' The three ViewDegree defaults are 0, 1 and 2, so each of the three coordinate displays
    ''' starts in a different format.
    ''' </summary>
    Friend Const cPrefDefaultGeneralViewDegree As Integer = 0
    Friend Const cPrefDefaultGeneralViewDegree2 As Integer = 1
    Friend Const cPrefDefaultGeneralViewDegree3 As Integer = 2
    ''' <summary>
    ''' This threshold and the other Double constants take no suffix, because an integer literal
    ''' widens to Double. The Decimal defaults instead need the D suffix.
    ''' </summary>
    Friend Const cPrefDefaultGeoRefGcpWarningThreshold As Double = 50
    Friend ReadOnly Property cPrefDefaultGeorefGeorefLabFillColor As Byte()
        Get
            Return New Byte() {255, 255, 224}
        End Get
    End Property
    Friend ReadOnly Property cPrefDefaultGeorefGeorefLabTextColor As Byte()
        Get
            Return New Byte() {0, 0, 0}
        End Get
    End Property
    Friend ReadOnly Property cPrefDefaultGeorefGeorefLabTextFont As Cartography.XsdGpxStyle.fontType
        Get
            Return NewDefaultFont()
        End Get
    End Property
    ''' <summary>
    ''' Bitmap and sound defaults name files under the install folder. If $ProgramFiles$ resolves to
    ''' D:\Tool, this becomes D:\Tool\data\bitmaps\georef.png.
    ''' </summary>
    Friend Const cPrefDefaultGeorefPosBitmap As String = "$ProgramFiles$\data\bitmaps\georef.png"
    Friend Const cPrefDefaultGeorefPosBitmapWarn As String = "$ProgramFiles$\data\bitmaps\georefwarn.png"
    Friend Const cPrefDefaultGpsSerialMaker As String = "Garmin"
    ''' <summary>
    ''' An enum member of the schema type can be a Const, because enum values are compile-time
    ''' constants. The serial GPS and NMEA defaults pick the same parity and stop bits.
    ''' </summary>
    Friend Const cPrefDefaultGpsSerialParity As XsdPreferences.dataParityType = XsdPreferences.dataParityType.none
    Friend Const cPrefDefaultGpsSerialSerialPort As String = "COM1"
    Friend Const cPrefDefaultGpsSerialStopBits As XsdPreferences.dataStopBitType = XsdPreferences.dataStopBitType.one
    ''' <summary>
    ''' The serial GPS transfer defaults to 9600 baud, twice the NMEA default of 4800 below.
    ''' </summary>
    Friend Const cPrefDefaultGpsSerialTransferBaud As Integer = 9600
    ''' <summary>
    ''' The datum id and datum name go together. The serial GPS and NMEA transfer defaults use the
    ''' same pair, so changing one value without the other leaves them out of step.
    ''' </summary>
    Friend Const cPrefDefaultGpsSerialTransferDatumIdDatum As Integer = 6326
    Friend Const cPrefDefaultGpsSerialTransferDatumName As String = "WGS 84"
    Friend Const cPrefDefaultGpxActionGpx As Integer = 0
    Friend Const cPrefDefaultGpxFileFormat As String = "GPS eXchange"
    ''' <summary>
    ''' Unlike the file paths, every directory default under $ApplicationData$ ends with a
    ''' backslash. The GPX folder is both the initial folder and the GPX directory.
    ''' </summary>
    Friend Const cPrefDefaultGpxGpxDirDirectory As String = "$ApplicationData$\data\gpx\"
    Friend Const cPrefDefaultGpxGpxDirIncludeSubdirectories As Boolean = True
    Friend Const cPrefDefaultInitDirGpx As String = "$ApplicationData$\data\gpx\"
    Friend Const cPrefDefaultInitDirIex As String = "$ApplicationData$\data\"
    Friend Const cPrefDefaultInitDirMap As String = "$ApplicationData$\data\maps\"
    Friend Const cPrefDefaultInitDirOkp As String = "$ApplicationData$\data\"
    Friend Const cPrefDefaultInitDirPho As String = "$ApplicationData$\data\pho\"
    Friend Const cPrefDefaultInitDirShp As String = "$ApplicationData$\data\"
    Friend Const cPrefDefaultInitDirTop As String = "$ApplicationData$\data\"
    ''' <summary>
    ''' Sixty, going by the Sec in its name.
    ''' </summary>
    Friend Const cPrefDefaultListenerAutoSaveSec As Integer = 60
    Friend Const cPrefDefaultListenerEncoding As String = "utf-8"
    ''' <summary>
    ''' The listener and the talker both default to port 5000.
    ''' </summary>
    Friend Const cPrefDefaultListenerPort As Integer = 5000
    Friend ReadOnly Property cPrefDefaultMapCommentFillColor As Byte()
        Get
            Return New Byte() {255, 255, 224}
        End Get
    End Property
    ''' <summary>
    ''' The opacities in this module lie between 0 and 1. Here 0.8 for the comment fill and 1 for
    ''' its outline.
    ''' </summary>
    Friend Const cPrefDefaultMapCommentFillOpacity As Decimal = 0.8D
    Friend ReadOnly Property cPrefDefaultMapCommentLineColor As Byte()
        Get
            Return New Byte() {0, 0, 0}
        End Get
    End Property
    Friend Const cPrefDefaultMapCommentLineOpacity As Decimal = 1D
    Friend Const cPrefDefaultMapCommentLineWidth As Decimal = 2D
    ''' <summary>
    ''' The map comment box defaults to 120 wide by 60 high, twice as wide as it is tall.
    ''' </summary>
    Friend Const cPrefDefaultMapCommentSizeHeight As Integer = 60
    Friend Const cPrefDefaultMapCommentSizeWidth As Integer = 120
    Friend ReadOnly Property cPrefDefaultMapCommentTextColor As Byte()
        Get
            Return New Byte() {0, 0, 0}
        End Get
    End Property
    Friend ReadOnly Property cPrefDefaultMapCommentTextFont As Cartography.XsdGpxStyle.fontType
        Get
            Return NewDefaultFont()
        End Get
    End Property
    Friend Const cPrefDefaultMapIconPosBitmap As String = "$ProgramFiles$\data\bitmaps\icon.png"
    Friend Const cPrefDefaultMapsCompassColor As String = "red"
    Friend Const cPrefDefaultMapsFileFormat As String = "OkMap"
    ''' <summary>
    ''' Zero for ForceDPI.
    ''' </summary>
    Friend Const cPrefDefaultMapsForceDPI As Integer = 0
    Friend ReadOnly Property cPrefDefaultMapsLineColor As Byte()
        Get
            Return New Byte() {255, 0, 255}
        End Get
    End Property
    Friend Const cPrefDefaultMapsLineWidth As Decimal = 2D
    Friend Const cPrefDefaultMapsMapDirDirectory As String = "$ApplicationData$\data\maps\"
    Friend Const cPrefDefaultMapsMapDirIncludeSubdirectories As Boolean = True
    Friend Const cPrefDefaultMapsNorthBitmap As String = "$ProgramFiles$\data\bitmaps\north.png"
    ''' <summary>
    ''' A percentage, so 100 here stands for a ratio of 1.
    ''' </summary>
    Friend Const cPrefDefaultMapsObjScalePercent As Integer = 100
    Friend Const cPrefDefaultMapsPasswordEkmz As String = ""
    Friend ReadOnly Property cPrefDefaultMapsScaleTextColor As Byte()
        Get
            Return New Byte() {0, 0, 0}
        End Get
    End Property
    Friend ReadOnly Property cPrefDefaultMapsScaleTextFont As Cartography.XsdGpxStyle.fontType
        Get
            Return NewDefaultFont()
        End Get
    End Property
    Friend ReadOnly Property cPrefDefaultMapsTextColor As Byte()
        Get
            Return New Byte() {0, 0, 0}
        End Get
    End Property
    Friend ReadOnly Property cPrefDefaultMapsTextFont As Cartography.XsdGpxStyle.fontType
        Get
            Return NewDefaultFont()
        End Get
    End Property
    Friend Const cPrefDefaultNavigationAnchorDistance As Decimal = 50D
    Friend Const cPrefDefaultNavigationDeltaAltitude As Decimal = 10D
    Friend Const cPrefDefaultNavigationPosBitmap As String = "$ProgramFiles$\data\bitmaps\navigation.png"
    Friend Const cPrefDefaultNavigationProximityWptDistance As Decimal = 100D
    ''' <summary>
    ''' The form refresh and both NMEA simulation timings share the value 1000.
    ''' </summary>
    Friend Const cPrefDefaultNavigationTimeRefreshForm As Integer = 1000
    Friend Const cPrefDefaultNavigationTimeSimFileNmea As Integer = 1000
    Friend Const cPrefDefaultNavigationTimeSimNmea As Integer = 1000
    Friend Const cPrefDefaultNavigationTracklogDistance As Decimal = 10D
    ''' <summary>
    ''' Frequency 1, mode 0, time 5, and a tracklog distance of 10 above. Each value is stored
    ''' separately and none is derived from another.
    ''' </summary>
    Friend Const cPrefDefaultNavigationTracklogFreq As Integer = 1
    Friend Const cPrefDefaultNavigationTracklogMode As Integer = 0
    Friend Const cPrefDefaultNavigationTracklogTime As Integer = 5
    Friend Const cPrefDefaultNmeaParity As XsdPreferences.dataParityType = XsdPreferences.dataParityType.none
    Friend Const cPrefDefaultNmeaStopBits As XsdPreferences.dataStopBitType = XsdPreferences.dataStopBitType.one
    Friend Const cPrefDefaultNmeaTransferBaud As Integer = 4800
    Friend Const cPrefDefaultNmeaTransferDatumIdDatum As Integer = 6326
    Friend Const cPrefDefaultNmeaTransferDatumName As String = "WGS 84"
    Friend ReadOnly Property cPrefDefaultPhotoFrameColor As Byte()
        Get
            Return New Byte() {255, 255, 255}
        End Get
    End Property
    ''' <summary>
    ''' The photo default is the schema's AssociatedApp member, again an enum used as a Const.
    ''' </summary>
    Friend Const cPrefDefaultPhotoOpenWith As XsdPreferences.openWithType = XsdPreferences.openWithType.AssociatedApp
    Friend Const cPrefDefaultPhotoOriented As Boolean = True
    Friend Const cPrefDefaultPhotoPosBitmap As String = "$ProgramFiles$\data\bitmaps\photo.png"
    ''' <summary>
    ''' Two preview widths: 400 for the GE preview and 60 for the ordinary one.
    ''' </summary>
    Friend Const cPrefDefaultPhotoPreviewGEWidth As Integer = 400
    Friend Const cPrefDefaultPhotoPreviewWidth As Integer = 60
    Friend Const cPrefDefaultPhotoShowCluster As Boolean = True
    Friend Const cPrefDefaultPhotoShowPreview As Boolean = True
    Friend Const cPrefDefaultRateDecimal As Integer = 0
    ''' <summary>
    ''' The rate default pairs the id 9001 with "m" per "h". The same id and text appear for
    ''' elevation and short distance.
    ''' </summary>
    Friend Const cPrefDefaultRateDistanceUnit As String = "m"
    Friend Const cPrefDefaultRateIdDistanceUnit As Integer = 9001
    Friend Const cPrefDefaultRateTimeUnit As String = "h"
    Friend ReadOnly Property cPrefDefaultRouteLineColor As Byte()
        Get
            Return New Byte() {0, 0, 255}
        End Get
    End Property
    Friend Const cPrefDefaultRouteLineWidth As Decimal = 2D
    ''' <summary>
    ''' Tracks, routes, waypoints and vectorial names all default to a maximum length of 30.
    ''' </summary>
    Friend Const cPrefDefaultRouteNameMaxLen As Integer = 30
    Friend Const cPrefDefaultRoutePosBitmap As String = "$ProgramFiles$\data\bitmaps\routepoint.png"
    Friend ReadOnly Property cPrefDefaultRouteProxCircleFillColor As Byte()
        Get
            Return New Byte() {0, 128, 255}
        End Get
    End Property
    Friend Const cPrefDefaultRouteProxCircleFillOpacity As Decimal = 0.3D
    Friend Const cPrefDefaultRouteProxCircleWidthMeters As Decimal = 50D
    Friend ReadOnly Property cPrefDefaultRouteTextColor As Byte()
        Get
            Return New Byte() {0, 0, 0}
        End Get
    End Property
    Friend ReadOnly Property cPrefDefaultRouteTextFont As Cartography.XsdGpxStyle.fontType
        Get
            Return NewDefaultFont()
        End Get
    End Property
    Friend Const cPrefDefaultRoutingEndPosBitmap As String = "$ProgramFiles$\data\bitmaps\routingend.png"
    Friend Const cPrefDefaultRoutingInterPosBitmap As String = "$ProgramFiles$\data\bitmaps\routinginter.png"
    ''' <summary>
    ''' Routing mode is the Track member of the schema's routingModeType.
    ''' </summary>
    Friend Const cPrefDefaultRoutingMode As XsdPreferences.routingModeType = XsdPreferences.routingModeType.Track
    Friend Const cPrefDefaultRoutingRoutingApikey As String = ""
    Friend Const cPrefDefaultRoutingStartPosBitmap As String = "$ProgramFiles$\data\bitmaps\routingstart.png"
    Friend ReadOnly Property cPrefDefaultSatellitesBackgroundColor1 As Byte()
        Get
            Return New Byte() {255, 255, 255}
        End Get
    End Property
    Friend ReadOnly Property cPrefDefaultSatellitesBackgroundColor2 As Byte()
        Get
            Return New Byte() {200, 220, 255}
        End Get
    End Property
    Friend ReadOnly Property cPrefDefaultSatellitesCardinalPointsTextColor As Byte()
        Get
            Return New Byte() {0, 0, 0}
        End Get
    End Property
    Friend ReadOnly Property cPrefDefaultSatellitesCardinalPointsTextFont As Cartography.XsdGpxStyle.fontType
        Get
            Return NewDefaultFont()
        End Get
    End Property
    Friend ReadOnly Property cPrefDefaultSatellitesSatellitesNumTextColor As Byte()
        Get
            Return New Byte() {0, 0, 0}
        End Get
    End Property
    Friend ReadOnly Property cPrefDefaultSatellitesSatellitesNumTextFont As Cartography.XsdGpxStyle.fontType
        Get
            Return NewDefaultFont()
        End Get
    End Property
    ''' <summary>
    ''' Short distances use metres with 1 decimal, so 12.34 m is shown as 12.3, while long distances
    ''' use kilometres with 3 decimals.
    ''' </summary>
    Friend Const cPrefDefaultShortDistanceDecimal As Integer = 1
    Friend Const cPrefDefaultShortDistanceIdUnit As Integer = 9001
    Friend Const cPrefDefaultShortDistanceUnit As String = "m"
    Friend Const cPrefDefaultSoundsAnchorAlarm As String = "$ProgramFiles$\data\sounds\anchoralarm.wav"
    Friend Const cPrefDefaultSoundsWptApproach As String = "$ProgramFiles$\data\sounds\wptapproach.wav"
    Friend Const cPrefDefaultSoundsWptProximityApproach As String = "$ProgramFiles$\data\sounds\wptproximity.wav"
    Friend Const cPrefDefaultSpeedDecimal As Integer = 1
    Friend Const cPrefDefaultSpeedDistanceUnit As String = "km"
    ''' <summary>
    ''' Speed is a distance unit over a time unit. Its id 9036 and text "km" match the distance
    ''' defaults, giving km/h.
    ''' </summary>
    Friend Const cPrefDefaultSpeedIdDistanceUnit As Integer = 9036
    Friend Const cPrefDefaultSpeedTimeUnit As String = "h"
    Friend Const cPrefDefaultStatisticActivity As String = "trekking"
    Friend Const cPrefDefaultStatisticAverageCarSpeed As Decimal = 50D
    Friend Const cPrefDefaultStatisticBackpackWeight As Decimal = 5D
    Friend Const cPrefDefaultStatisticBikeWeight As Decimal = 12D
    Friend Const cPrefDefaultStatisticBodyWeight As Decimal = 70D
    Friend Const cPrefDefaultStatisticDemResolution As Decimal = 30D
    Friend Const cPrefDefaultStatisticDistanceForSlope As Decimal = 100D
    Friend Const cPrefDefaultStatisticFlatBikeSpeed As Decimal = 15D
    Friend Const cPrefDefaultStatisticFlatWalkSpeed As Decimal = 4D
    Friend Const cPrefDefaultStatisticMaxObstacleDistance As Decimal = 1000D
    Friend Const cPrefDefaultStatisticWoodlandPresence As Boolean = False
    Friend Const cPrefDefaultTalkerAlertWpt As Boolean = False
    Friend Const cPrefDefaultTalkerCenterMaps As Boolean = True
    Friend Const cPrefDefaultTalkerCenterMapsWpt As Boolean = False
    Friend Const cPrefDefaultTalkerEncoding As String = "utf-8"
    ''' <summary>
    ''' The talker host is a bare address, while the webserver host default below includes its URL
    ''' scheme. The two are not written in the same form.
    ''' </summary>
    Friend Const cPrefDefaultTalkerHost As String = "127.0.0.1"
    ''' <summary>
    ''' The talker id and the three webserver ids share the same text.
    ''' </summary>
    Friend Const cPrefDefaultTalkerId As String = "OkMap"
    ''' <summary>
    ''' The image quality defaults to 50 for both talker and webserver, below the JPEG tile quality
    ''' of 80.
    ''' </summary>
    Friend Const cPrefDefaultTalkerImageQuality As Integer = 50
    Friend ReadOnly Property cPrefDefaultTalkerLineColor As Byte()
        Get
            Return New Byte() {0, 128, 255}
        End Get
    End Property
    Friend Const cPrefDefaultTalkerLineWidth As Decimal = 2D
    Friend Const cPrefDefaultTalkerPort As Integer = 5000
    Friend Const cPrefDefaultTemperatureDecimal As Integer = 1
    Friend Const cPrefDefaultTemperatureIdUnit As Integer = 1
    Friend Const cPrefDefaultTemperatureUnit As String = "°C"
    ''' <summary>
    ''' The tiling defaults keep ZoomMin 10 below ZoomMax 16.
    ''' </summary>
    Friend Const cPrefDefaultTilingTilDrawOrder As Integer = 50
    Friend Const cPrefDefaultTilingTilGarminMaxTiles As Integer = 100
    Friend Const cPrefDefaultTilingTilImageFormat As String = "jpg"
    Friend Const cPrefDefaultTilingTilJpegQuality As Integer = 80
    ''' <summary>
    ''' Capitalized, unlike the "bilinear" interpolation default above.
    ''' </summary>
    Friend Const cPrefDefaultTilingTilResizeFilter As String = "Bilinear"
    ''' <summary>
    ''' The JNX scale is stored as text in ratio form, not as a number.
    ''' </summary>
    Friend Const cPrefDefaultTilingTilScaleJnx As String = "1:5000"
    Friend Const cPrefDefaultTilingTilTransparency As Integer = 0
    Friend Const cPrefDefaultTilingTilZoomMax As Integer = 16
    Friend Const cPrefDefaultTilingTilZoomMin As Integer = 10
    Friend ReadOnly Property cPrefDefaultToponymLineColor As Byte()
        Get
            Return New Byte() {128, 64, 0}
        End Get
    End Property
    Friend Const cPrefDefaultToponymLineWidth As Decimal = 2D
    Friend ReadOnly Property cPrefDefaultToponymTextColor As Byte()
        Get
            Return New Byte() {0, 0, 0}
        End Get
    End Property
    Friend ReadOnly Property cPrefDefaultToponymTextFont As Cartography.XsdGpxStyle.fontType
        Get
            Return NewDefaultFont()
        End Get
    End Property
    Friend ReadOnly Property cPrefDefaultTrackBandFillColor As Byte()
        Get
            Return New Byte() {255, 255, 0}
        End Get
    End Property
    ''' <summary>
    ''' Band, route, track and waypoint proximity circles each default to opacity 0.3 and 50 m
    ''' width. The fill colour matches in all but the track band.
    ''' </summary>
    Friend Const cPrefDefaultTrackBandFillOpacity As Decimal = 0.3D
    Friend Const cPrefDefaultTrackBandWidthMeters As Decimal = 50D
    Friend ReadOnly Property cPrefDefaultTrackBearingLineColor As Byte()
        Get
            Return New Byte() {255, 0, 255}
        End Get
    End Property
    Friend Const cPrefDefaultTrackBearingLineWidth As Decimal = 2D
    ''' <summary>
    ''' Cluster defaults of 10 points and radius 20.
    ''' </summary>
    Friend Const cPrefDefaultTrackClusterPoints As Integer = 10
    Friend Const cPrefDefaultTrackClusterRadius As Decimal = 20D
    ''' <summary>
    ''' "none" is stored in lower case, like the other keyword defaults here.
    ''' </summary>
    Friend Const cPrefDefaultTrackColoringAccordingTo As String = "none"
    Friend Const cPrefDefaultTrackEndPosBitmap As String = "$ProgramFiles$\data\bitmaps\trackend.png"
    Friend Const cPrefDefaultTrackFreeHandMeters As Double = 10
    Friend ReadOnly Property cPrefDefaultTrackLineColor As Byte()
        Get
            Return New Byte() {255, 0, 0}
        End Get
    End Property
    Friend Const cPrefDefaultTrackLineWidth As Decimal = 2D
    Friend Const cPrefDefaultTrackNameMaxLen As Integer = 30
    Friend Const cPrefDefaultTrackPointsSpacing As Decimal = 10D
    Friend ReadOnly Property cPrefDefaultTrackProxCircleFillColor As Byte()
        Get
            Return New Byte() {0, 128, 255}
        End Get
    End Property
    Friend Const cPrefDefaultTrackProxCircleFillOpacity As Decimal = 0.3D
    Friend Const cPrefDefaultTrackProxCircleWidthMeters As Decimal = 50D
    ''' <summary>
    ''' Track simplification defaults to at most 500 points with a tolerance of 0.001.
    ''' </summary>
    Friend Const cPrefDefaultTrackSimplifyMaxPoints As Integer = 500
    Friend Const cPrefDefaultTrackSimplifyTolerance As Decimal = 0.001D
    Friend Const cPrefDefaultTrackSlopeSolidColor As Integer = 20
    Friend Const cPrefDefaultTrackSmoothingPoints As Integer = 5
    Friend ReadOnly Property cPrefDefaultTrackTextColor As Byte()
        Get
            Return New Byte() {0, 0, 0}
        End Get
    End Property
    Friend ReadOnly Property cPrefDefaultTrackTextFont As Cartography.XsdGpxStyle.fontType
        Get
            Return NewDefaultFont()
        End Get
    End Property
    Friend Const cPrefDefaultVectorialFillOpacity As Decimal = 0.5D
    Friend ReadOnly Property cPrefDefaultVectorialLineColor As Byte()
        Get
            Return New Byte() {0, 128, 0}
        End Get
    End Property
    Friend Const cPrefDefaultVectorialLineWidth As Decimal = 2D
    Friend ReadOnly Property cPrefDefaultVectorialMapBackColor As Byte()
        Get
            Return New Byte() {255, 255, 255}
        End Get
    End Property
    Friend Const cPrefDefaultVectorialNameMaxLen As Integer = 30
    Friend Const cPrefDefaultVectorialPieCircles As Integer = 3
    Friend Const cPrefDefaultVectorialPieParts As Integer = 4
    ''' <summary>
    ''' Ray, start angle and total angle are Double. Start 0 with total 360 makes the default pie a
    ''' full turn, split into 4 parts and 3 circles.
    ''' </summary>
    Friend Const cPrefDefaultVectorialPieRay As Double = 100.0
    Friend Const cPrefDefaultVectorialPieStartAngleDeg As Double = 0.0
    Friend Const cPrefDefaultVectorialPieTotAngleDeg As Double = 360.0
    Friend ReadOnly Property cPrefDefaultVectorialTextColor As Byte()
        Get
            Return New Byte() {0, 0, 0}
        End Get
    End Property
    Friend ReadOnly Property cPrefDefaultVectorialTextFont As Cartography.XsdGpxStyle.fontType
        Get
            Return NewDefaultFont()
        End Get
    End Property
    Friend Const cPrefDefaultVectorialTextRotation As Decimal = 0D
    ''' <summary>
    ''' Each view toggle is an independent Boolean. Most object layers are on, while bounds, grids
    ''' and proximity circles are off.
    ''' </summary>
    Friend Const cPrefDefaultViewAreaLab As Boolean = True
    Friend Const cPrefDefaultViewDistanceLab As Boolean = True
    Friend Const cPrefDefaultViewViewAutoInfo As Boolean = True
    Friend Const cPrefDefaultViewViewCenterMapOnNav As Boolean = True
    Friend Const cPrefDefaultViewViewDemBounds As Boolean = False
    Friend Const cPrefDefaultViewViewDemLab As Boolean = False
    Friend Const cPrefDefaultViewViewGeoRef As Boolean = False
    Friend Const cPrefDefaultViewViewGpxBounds As Boolean = False
    Friend Const cPrefDefaultViewViewGpxLab As Boolean = False
    ''' <summary>
    ''' The lat/lon and metric grids are off by default, but their label toggles are on, so labels
    ''' show as soon as a grid is switched on.
    ''' </summary>
    Friend Const cPrefDefaultViewViewGridLatLon As Boolean = False
    Friend Const cPrefDefaultViewViewGridLatLonLab As Boolean = True
    Friend Const cPrefDefaultViewViewGridLatLonSub As Boolean = False
    Friend Const cPrefDefaultViewViewGridMet As Boolean = False
    Friend Const cPrefDefaultViewViewGridMetLab As Boolean = True
    Friend Const cPrefDefaultViewViewGridMetSub As Boolean = False
    Friend Const cPrefDefaultViewViewLockObjOnMap As Boolean = False
    Friend Const cPrefDefaultViewViewMapComments As Boolean = True
    Friend Const cPrefDefaultViewViewMapIcons As Boolean = True
    Friend Const cPrefDefaultViewViewMapsBounds As Boolean = False
    Friend Const cPrefDefaultViewViewMapsLab As Boolean = False
    Friend Const cPrefDefaultViewViewNavBearing As Boolean = True
    Friend Const cPrefDefaultViewViewNavProxCircle As Boolean = True
    Friend Const cPrefDefaultViewViewNorth As Boolean = True
    Friend Const cPrefDefaultViewViewPhotos As Boolean = True
    Friend Const cPrefDefaultViewViewRoutes As Boolean = True
    Friend Const cPrefDefaultViewViewRoutesLab As Boolean = True
    Friend Const cPrefDefaultViewViewRoutesWptProxCircle As Boolean = False
    Friend Const cPrefDefaultViewViewScale As Boolean = True
    Friend Const cPrefDefaultViewViewToponyms As Boolean = True
    Friend Const cPrefDefaultViewViewTracks As Boolean = True
    Friend Const cPrefDefaultViewViewTracksBand As Boolean = False
    Friend Const cPrefDefaultViewViewTracksBearing As Boolean = False
    Friend Const cPrefDefaultViewViewTracksLab As Boolean = True
    Friend Const cPrefDefaultViewViewTracksPos As Boolean = True
    Friend Const cPrefDefaultViewViewTracksProxCircle As Boolean = False
    Friend Const cPrefDefaultViewViewVectData As Boolean = True
    Friend Const cPrefDefaultViewViewVectLab As Boolean = True
    Friend Const cPrefDefaultViewViewWaypoints As Boolean = True
    Friend Const cPrefDefaultViewViewWaypointsLab As Boolean = True
    Friend Const cPrefDefaultViewViewWaypointsProxCircle As Boolean = False
    ''' <summary>
    ''' Each WebGrid default has the same value as the matching Grid default above, so web maps and
    ''' other maps start with the same grid settings.
    ''' </summary>
    Friend Const cPrefDefaultViewViewWebGridLatLon As Boolean = False
    Friend Const cPrefDefaultViewViewWebGridLatLonLab As Boolean = True
    Friend Const cPrefDefaultViewViewWebGridLatLonSub As Boolean = False
    Friend Const cPrefDefaultViewViewWebGridMet As Boolean = False
    Friend Const cPrefDefaultViewViewWebGridMetLab As Boolean = True
    Friend Const cPrefDefaultViewViewWebGridMetSub As Boolean = False
    Friend Const cPrefDefaultWaypointNameMaxLen As Integer = 30
    Friend Const cPrefDefaultWaypointPosBitmap As String = "$ProgramFiles$\data\bitmaps\waypoint.png"
    Friend ReadOnly Property cPrefDefaultWaypointProxCircleFillColor As Byte()
        Get
            Return New Byte() {0, 128, 255}
        End Get
    End Property
    Friend Const cPrefDefaultWaypointProxCircleFillOpacity As Decimal = 0.3D
    Friend Const cPrefDefaultWaypointProxCircleWidthMeters As Decimal = 50D
    Friend Const cPrefDefaultWaypointShowCluster As Boolean = True
    Friend Const cPrefDefaultWaypointSoundDistance As Decimal = 100D
    Friend ReadOnly Property cPrefDefaultWaypointTextColor As Byte()
        Get
            Return New Byte() {0, 0, 0}
        End Get
    End Property
    Friend ReadOnly Property cPrefDefaultWaypointTextFont As Cartography.XsdGpxStyle.fontType
        Get
            Return NewDefaultFont()
        End Get
    End Property
    ''' <summary>
    ''' These three defaults hold provider names, not keys. The entries name the services for which
    ''' a key can be entered.
    ''' </summary>
    Friend Const cPrefDefaultWebMapsApiKeys1 As String = "Thunderforest"
    Friend Const cPrefDefaultWebMapsApiKeys2 As String = "MapTiler"
    Friend Const cPrefDefaultWebMapsApiKeys3 As String = "Stadia Maps"
    Friend Const cPrefDefaultWebMapsEnableTileCaching As Boolean = True
    Friend Const cPrefDefaultWebMapsMap As String = "OpenStreetMap"
    Friend Const cPrefDefaultWebMapsOpacity As Decimal = 1D
    Friend Const cPrefDefaultWebMapsPreviewZoom As Integer = 12
    ''' <summary>
    ''' The tile cache limit defaults to 500, in megabytes going by its name.
    ''' </summary>
    Friend Const cPrefDefaultWebMapsTileCacheMaxSizeMB As Integer = 500
    ''' <summary>
    ''' "WebMap" differs only in case from cTypeWebMap ("webmap"), so an ordinal string comparison
    ''' between the two returns False.
    ''' </summary>
    Friend Const cPrefDefaultWebMapsType As String = "WebMap"
    Friend Const cPrefDefaultWebMapsZIndex As Integer = 0
    Friend Const cPrefDefaultWebserverAlertWpt As Boolean = False
    Friend Const cPrefDefaultWebserverCenterMaps As Boolean = True
    Friend Const cPrefDefaultWebserverCenterMapsWpt As Boolean = False
    ''' <summary>
    ''' A receive delay of 10 for the webserver.
    ''' </summary>
    Friend Const cPrefDefaultWebserverDelayTimeRx As Integer = 10
    Friend Const cPrefDefaultWebserverHost As String = "http://127.0.0.1"
    Friend Const cPrefDefaultWebserverIdRecipientRx As String = "OkMap"
    Friend Const cPrefDefaultWebserverIdRecipientTx As String = "OkMap"
    Friend Const cPrefDefaultWebserverIdSenderTx As String = "OkMap"
    Friend Const cPrefDefaultWebserverImageQuality As Integer = 50
    Friend ReadOnly Property cPrefDefaultWebserverLineColor As Byte()
        Get
            Return New Byte() {0, 160, 160}
        End Get
    End Property
    Friend Const cPrefDefaultWebserverLineWidth As Decimal = 2D
    Friend Const cPrefDefaultWeightDecimal As Integer = 2
    ''' <summary>
    ''' Weight and temperature both use the id 1 and differ only in their unit text.
    ''' </summary>
    Friend Const cPrefDefaultWeightIdUnit As Integer = 1
    Friend Const cPrefDefaultWeightUnit As String = "kg"
    ''' <summary>
    ''' The lower-case "gpx" in these names is part of the identifiers and must be written that way
    ''' where they are used.
    ''' </summary>
    Friend ReadOnly Property cPrefDefaultgpxLineColor As Byte()
        Get
            Return New Byte() {0, 128, 128}
        End Get
    End Property
    Friend Const cPrefDefaultgpxLineWidth As Decimal = 2D
    Friend ReadOnly Property cPrefDefaultgpxTextColor As Byte()
        Get
            Return New Byte() {0, 0, 0}
        End Get
    End Property
    Friend ReadOnly Property cPrefDefaultgpxTextFont As Cartography.XsdGpxStyle.fontType
        Get
            Return NewDefaultFont()
        End Get
    End Property

#End Region

End Module
