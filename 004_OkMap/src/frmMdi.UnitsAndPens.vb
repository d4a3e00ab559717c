' Turns the loaded user preferences into the global unit factors and labels, pens, brushes, fonts
' and marker bitmaps that the main MDI window uses, and builds the image file-extension strings.
' SetMeasureUnits looks each preferred unit up in the shared conversion-unit table, DefinePens
' builds GDI objects from preference colours, widths and fonts, and DefineImageExstensions formats
' the load and save extension lists. None of them return a value; they only assign shared
' g-prefixed globals, so gPreferences must be filled before they run and readers of those globals
' see new values only after they run. An unexpected exception in any routine except SetColor is
' reported as fatal and ends the process.
Imports WinForm
Imports System.Windows.Forms.RibbonItem
Imports Cartography.FunctionsXml
Imports Cartography.XsdConversionUnits
Imports Cartography.Functions
Imports Cartography.FunctionsUnits
Imports Cartography.XsdGeoTiff
Imports Cartography.XsdExc
Imports ImgFreeimage.FunctionsFreeimage
Imports WinForm.FunctionsParser
Imports WinForm.Constants

Partial Friend Class frmMdi
    Inherits FormPlus

#Region "Procedure"

    ''' <summary>
    ''' Each lookup uses a preference unit id plus a category name ("length", "angle", "weight" or
    ''' "temperature"), and copies the unit's scale and nick into a matching pair of globals. Rate,
    ''' speed and area are derived from a length unit rather than from their own unit category.
    ''' </summary>
    Private Sub SetMeasureUnits()
        Try

            Dim conversionUnit As conversionUnitType

            conversionUnit = GetConversionUnitById(Cartography.App.gConversionUnits, gPreferences.distance.idUnit, "length")
            gDistanceScale = conversionUnit.scale
            gDistanceNick = conversionUnit.nick

            conversionUnit = GetConversionUnitById(Cartography.App.gConversionUnits, gPreferences.shortDistance.idUnit, "length")
            gShortDistanceScale = conversionUnit.scale
            gShortDistanceNick = conversionUnit.nick

            conversionUnit = GetConversionUnitById(Cartography.App.gConversionUnits, gPreferences.elevation.idUnit, "length")
            gElevationScale = conversionUnit.scale
            gElevationNick = conversionUnit.nick

            ' The rate factor is the distance unit's scale times a time factor: 1 for "h", 60 for
            ' "min", 3600 for "sec". For example a scale of 2 with "min" gives 120. Any other
            ' timeUnit matches no Case, so gRateScale keeps its previous value while the label is
            ' still built from the raw string.
            conversionUnit = GetConversionUnitById(Cartography.App.gConversionUnits, gPreferences.rate.idDistanceUnit, "length")
            Select Case gPreferences.rate.timeUnit
                Case "h"
                    gRateScale = conversionUnit.scale
                Case "min"
                    gRateScale = conversionUnit.scale * 60
                Case "sec"
                    gRateScale = conversionUnit.scale * 3600
            End Select
            gRateNick = conversionUnit.nick & "/" & gPreferences.rate.timeUnit

            ' Area has no category of its own: the length scale is squared (0.001 becomes
            ' 0.000001) and the label comes from nickArea instead of nick.
            conversionUnit = GetConversionUnitById(Cartography.App.gConversionUnits, gPreferences.area.idUnit, "length")
            gAreaScale = conversionUnit.scale ^ 2
            gAreaNick = conversionUnit.nickArea

            ' Speed is derived the same way as rate above, with the same 1/60/3600 time factors
            ' and the same fall-through when the time unit is not recognised.
            conversionUnit = GetConversionUnitById(Cartography.App.gConversionUnits, gPreferences.speed.idDistanceUnit, "length")
            Select Case gPreferences.speed.timeUnit
                Case "h"
                    gSpeedScale = conversionUnit.scale
                Case "min"
                    gSpeedScale = conversionUnit.scale * 60
                Case "sec"
                    gSpeedScale = conversionUnit.scale * 3600
            End Select
            gSpeedNick = conversionUnit.nick & "/" & gPreferences.speed.timeUnit

            conversionUnit = GetConversionUnitById(Cartography.App.gConversionUnits, gPreferences.course.idUnit, "angle")
            gCourseScale = conversionUnit.scale
            gCourseNick = conversionUnit.nick

            conversionUnit = GetConversionUnitById(Cartography.App.gConversionUnits, gPreferences.weight.idUnit, "weight")
            gWeightScale = conversionUnit.scale
            gWeightNick = conversionUnit.nick

            ' Temperature is the only quantity that also stores an offset, because a temperature
            ' conversion needs an added term as well as a scale.
            conversionUnit = GetConversionUnitById(Cartography.App.gConversionUnits, gPreferences.temperature.idUnit, "temperature")
            gTemperatureScale = conversionUnit.scale
            gTemperatureOffset = conversionUnit.offset
            gTemperatureNick = conversionUnit.nick

        Catch ex As Exception

            ' FatalError reports the exception; the End statement that follows stops the whole
            ' application at once, so a bad unit id never leaves the scale globals half set.
            FatalError(New ErrorMessage(ex))
            End

        End Try

    End Sub

    ''' <summary>
    ''' Builds every pen, brush, font and marker bitmap from gPreferences and stores them in
    ''' globals. Calling it again replaces the objects; the earlier ones are not disposed here.
    ''' </summary>
    Private Sub DefinePens()
        Try

            ' Sets the working directory to the program folder, so that relative bitmap paths in
            ' the preferences are resolved against it when the Bitmap constructors below run.
            System.Environment.CurrentDirectory = Application.StartupPath

            'vectorial
            gBruAreaMap = New SolidBrush(RgbToColor(gPreferences.vectorial.mapBackColor))

            gPenGrdLon = New Pen(RgbToColor(gPreferences.general.gridLon.line.color), Convert.ToSingle(gPreferences.general.gridLon.line.width))
            gPenGrdLat = New Pen(RgbToColor(gPreferences.general.gridLat.line.color), Convert.ToSingle(gPreferences.general.gridLat.line.width))
            gPenGrdRifLon = New Pen(RgbToColor(gPreferences.general.gridStdLon.line.color), Convert.ToSingle(gPreferences.general.gridStdLon.line.width))
            gPenGrdRifLat = New Pen(RgbToColor(gPreferences.general.gridStdLat.line.color), Convert.ToSingle(gPreferences.general.gridStdLat.line.width))
            ' Sub-grid pens use a fixed light gray at width 1 rather than preference values.
            gPenSubGrdLonLat = New Pen(Color.LightGray, 1)
            gFonGrdLonLat = GpxStyleToFont(gPreferences.general.gridLonLatLab.text.font)
            gBruGrdLonLat = New SolidBrush(RgbToColor(gPreferences.general.gridLonLatLab.text.color))
            gBruBackGrdLonLat = New SolidBrush(RgbToColor(gPreferences.general.gridLonLatLab.fill.color))

            gPenGrdLonAlt = New Pen(RgbToColor(gPreferences.general.gridNorth.line.color), Convert.ToSingle(gPreferences.general.gridNorth.line.width))
            gPenGrdLatAlt = New Pen(RgbToColor(gPreferences.general.gridEast.line.color), Convert.ToSingle(gPreferences.general.gridEast.line.width))
            gPenSubGrdAlt = New Pen(Color.LightGray, 1)
            gFonGrdAlt = GpxStyleToFont(gPreferences.general.gridMetLab.text.font)
            gBruGrdAlt = New SolidBrush(RgbToColor(gPreferences.general.gridMetLab.text.color))
            gBruBackGrdAlt = New SolidBrush(RgbToColor(gPreferences.general.gridMetLab.fill.color))

            gPenDst = New Pen(RgbToColor(gPreferences.distance.line.color), Convert.ToSingle(gPreferences.distance.line.width))
            gPenDstV = New Pen(RgbToColor(gPreferences.distance.vis.line.color), Convert.ToSingle(gPreferences.distance.vis.line.width))
            gPenDstNV = New Pen(RgbToColor(gPreferences.distance.notVis.line.color), Convert.ToSingle(gPreferences.distance.notVis.line.width))
            gBruDstT = New SolidBrush(RgbToColor(gPreferences.distance.text.color))
            gFonDstT = GpxStyleToFont(gPreferences.distance.text.font)

            gPenAre = New Pen(RgbToColor(gPreferences.area.line.color), Convert.ToSingle(gPreferences.area.line.width))
            ' Area fills reuse the outline colour with alpha 32 of 255, about 12.5% opacity, so
            ' shapes are tinted without hiding the map. The same pattern is used for maps, GPX and
            ' DEM areas below.
            gBruAre = New SolidBrush(Color.FromArgb(32, RgbToColor(gPreferences.area.line.color)))
            gBruAreT = New SolidBrush(RgbToColor(gPreferences.area.text.color))
            gFonAreT = GpxStyleToFont(gPreferences.area.text.font)

            gPenMap = New Pen(RgbToColor(gPreferences.maps.line.color), Convert.ToSingle(gPreferences.maps.line.width))
            gBruAreMap = New SolidBrush(Color.FromArgb(32, RgbToColor(gPreferences.maps.line.color)))
            gBruMapT = New SolidBrush(RgbToColor(gPreferences.maps.text.color))
            gFonMapT = GpxStyleToFont(gPreferences.maps.text.font)

            gPenGpx = New Pen(RgbToColor(gPreferences.gpx.line.color), Convert.ToSingle(gPreferences.gpx.line.width))
            gBruAreGpx = New SolidBrush(Color.FromArgb(32, RgbToColor(gPreferences.gpx.line.color)))
            gBruGpxT = New SolidBrush(RgbToColor(gPreferences.gpx.text.color))
            gFonGpxT = GpxStyleToFont(gPreferences.gpx.text.font)

            gPenDemAV = New Pen(RgbToColor(gPreferences.demAv.line.color), Convert.ToSingle(gPreferences.demAv.line.width))
            gPenDemNA = New Pen(RgbToColor(gPreferences.demNa.line.color), Convert.ToSingle(gPreferences.demNa.line.width))
            gBruAreDemAV = New SolidBrush(Color.FromArgb(32, RgbToColor(gPreferences.demAv.line.color)))
            gBruAreDemNA = New SolidBrush(Color.FromArgb(32, RgbToColor(gPreferences.demNa.line.color)))
            gBruDemAVT = New SolidBrush(RgbToColor(gPreferences.demAv.text.color))
            gBruDemNAT = New SolidBrush(RgbToColor(gPreferences.demNa.text.color))
            gFonDemAVT = GpxStyleToFont(gPreferences.demAv.text.font)
            gFonDemNAT = GpxStyleToFont(gPreferences.demNa.text.font)

            gPenCom = New Pen(RgbToColor(gPreferences.mapComment.line.color), Convert.ToSingle(gPreferences.mapComment.line.width))
            If gPreferences.mapComment.line.popacitySpecified Then
                ' Opacity is stored as a fraction and scaled to the 0–255 alpha range. For example
                ' 0.5 gives CInt(127.5) = 128. FromArgb keeps the pen's RGB. A fraction outside
                ' 0..1 gives an alpha FromArgb rejects, which reaches the outer Catch and becomes
                ' fatal.
                gPenCom.Color = Color.FromArgb(CInt(gPreferences.mapComment.line.opacity * 255), gPenCom.Color)
            End If
            gFonCom = GpxStyleToFont(gPreferences.mapComment.text.font)
            gBruCom = New SolidBrush(RgbToColor(gPreferences.mapComment.text.color))
            gBBruCom = New SolidBrush(RgbToColor(gPreferences.mapComment.fill.color))
            ' Comment fill opacity follows the same rule as the line, and is applied only when the
            ' preference marks it as specified.
            If gPreferences.mapComment.fill.popacitySpecified Then
                gBBruCom.Color = Color.FromArgb(CInt(gPreferences.mapComment.fill.opacity * 255), gBBruCom.Color)
            End If

            gPenVct = New Pen(RgbToColor(gPreferences.vectorial.line.color), Convert.ToSingle(gPreferences.vectorial.line.width))
            ' The preference line pattern becomes a GDI+ DashStyle; routes and tracks below do the
            ' same.
            gPenVct.DashStyle = PatternToDashStyle(gPreferences.vectorial.line.pattern)
            gBruVctT = New SolidBrush(RgbToColor(gPreferences.vectorial.text.color))
            gFonVctT = GpxStyleToFont(gPreferences.vectorial.text.font)


            'toponym
            gPenTop = New Pen(RgbToColor(gPreferences.toponym.line.color), Convert.ToSingle(gPreferences.toponym.line.width))
            gBruTopT = New SolidBrush(RgbToColor(gPreferences.toponym.text.color))
            gFonTopT = GpxStyleToFont(gPreferences.toponym.text.font)

            'waypoint
            gBruWptT = New SolidBrush(RgbToColor(gPreferences.waypoint.text.color))
            gFonWptT = GpxStyleToFont(gPreferences.waypoint.text.font)

            'route
            gPenRteL = New Pen(RgbToColor(gPreferences.route.line.color), Convert.ToSingle(gPreferences.route.line.width))
            gPenRteL.DashStyle = PatternToDashStyle(gPreferences.route.line.pattern)
            gBruRteT = New SolidBrush(RgbToColor(gPreferences.route.text.color))
            gFonRteT = GpxStyleToFont(gPreferences.route.text.font)

            'track
            gPenTrkL = New Pen(RgbToColor(gPreferences.track.line.color), Convert.ToSingle(gPreferences.track.line.width))
            gPenTrkL.DashStyle = PatternToDashStyle(gPreferences.track.line.pattern)
            gPenTrkB = New Pen(RgbToColor(gPreferences.track.bearing.line.color), Convert.ToSingle(gPreferences.track.bearing.line.width))
            gBruTrkT = New SolidBrush(RgbToColor(gPreferences.track.text.color))
            gFonTrkT = GpxStyleToFont(gPreferences.track.text.font)

            'georef
            gFonGeoRef = GpxStyleToFont(gPreferences.georef.georefLab.text.font)
            gBruGeoRef = New SolidBrush(RgbToColor(gPreferences.georef.georefLab.text.color))
            gBruBackGeoRef = New SolidBrush(RgbToColor(gPreferences.georef.georefLab.fill.color))

            'scale
            gPenSca = New Pen(RgbToColor(gPreferences.maps.scale.text.color), 1)
            gFonSca = GpxStyleToFont(gPreferences.maps.scale.text.font)
            gBruSca = New SolidBrush(RgbToColor(gPreferences.maps.scale.text.color))

            'load images
            gBmpRotPho = New Bitmap(My.Resources.imgVarie.rot_photo)

            ' Each user-chosen bitmap is loaded in its own Try, so a missing or unreadable file
            ' falls back to the noimg resource. One bad path therefore never aborts the rest, and
            ' every global is set before the MakeTransparent calls at the end.
            Try
                gBmpPho = New Bitmap(gPreferences.photo.posBitmap)
            Catch ex As Exception
                gBmpPho = My.Resources.imgVarie.noimg
            End Try

            Try
                gBmpIco = New Bitmap(gPreferences.mapIcon.posBitmap)
            Catch ex As Exception
                gBmpIco = My.Resources.imgVarie.noimg
            End Try

            Try
                gBmpWpt = New Bitmap(gPreferences.waypoint.posBitmap)
            Catch ex As Exception
                gBmpWpt = My.Resources.imgVarie.noimg
            End Try

            Try
                gBmpRte = New Bitmap(gPreferences.route.posBitmap)
            Catch ex As Exception
                gBmpRte = My.Resources.imgVarie.noimg
            End Try

            ' For tracks, only the end-position marker is loaded from a file.
            Try
                gBmpTrkE = New Bitmap(gPreferences.track.endPosBitmap)
            Catch ex As Exception
                gBmpTrkE = My.Resources.imgVarie.noimg
            End Try

            Try
                gBmpGeoRef = New Bitmap(gPreferences.georef.posBitmap)
            Catch ex As Exception
                gBmpGeoRef = My.Resources.imgVarie.noimg
            End Try

            Try
                gBmpGeoRefWarn = New Bitmap(gPreferences.georef.posBitmapWarn)
            Catch ex As Exception
                gBmpGeoRefWarn = My.Resources.imgVarie.noimg
            End Try

            ' The start, intermediate and end routing markers each fall back independently.
            Try
                gBmpRoutingStart = New Bitmap(gPreferences.routing.startPosBitmap)
            Catch ex As Exception
                gBmpRoutingStart = My.Resources.imgVarie.noimg
            End Try
            Try
                gBmpRoutingInter = New Bitmap(gPreferences.routing.interPosBitmap)
            Catch ex As Exception
                gBmpRoutingInter = My.Resources.imgVarie.noimg
            End Try
            Try
                gBmpRoutingEnd = New Bitmap(gPreferences.routing.endPosBitmap)
            Catch ex As Exception
                gBmpRoutingEnd = My.Resources.imgVarie.noimg
            End Try

            Try
                gBmpNav = New Bitmap(gPreferences.navigation.posBitmap)
            Catch ex As Exception
                gBmpNav = My.Resources.imgVarie.noimg
            End Try

            Try
                gBmpNor = New Bitmap(gPreferences.maps.northBitmap)
            Catch ex As Exception
                gBmpNor = My.Resources.imgVarie.noimg
            End Try

            Try
                ' Only "blue", "green" and "red" choose a compass image. Any other value matches
                ' no Case and leaves gBmpCom as it was, because no exception is raised for the
                ' Catch to handle.
                Select Case gPreferences.maps.compassColor
                    Case "blue"
                        gBmpCom = My.Resources.imgVarie.compass_blue
                    Case "green"
                        gBmpCom = My.Resources.imgVarie.compass_green
                    Case "red"
                        gBmpCom = My.Resources.imgVarie.compass_red
                End Select
            Catch ex As Exception
                gBmpCom = My.Resources.imgVarie.noimg
            End Try

            ' Transparency is applied after loading, so it also covers fallback images. gBmpRotPho
            ' comes from a built-in resource and is not included.
            gBmpPho.MakeTransparent()
            gBmpIco.MakeTransparent()
            gBmpWpt.MakeTransparent()
            gBmpRte.MakeTransparent()
            gBmpTrkE.MakeTransparent()
            gBmpGeoRef.MakeTransparent()
            gBmpGeoRefWarn.MakeTransparent()
            gBmpRoutingStart.MakeTransparent()
            gBmpRoutingInter.MakeTransparent()
            gBmpRoutingEnd.MakeTransparent()
            gBmpNav.MakeTransparent()
            gBmpNor.MakeTransparent()
            gBmpCom.MakeTransparent()

        Catch ex As Exception

            FatalError(New ErrorMessage(ex))
            End

        End Try

    End Sub

    ''' <summary>
    ''' Fetches the load extensions twice, with False and with True, and formats only the True list.
    ''' Each list is written twice: comma-separated for display and semicolon-separated as a
    ''' file-dialog pattern. For example {"TIF","PNG"} gives "*.tif, *.png" and "*.tif;*.png".
    ''' </summary>
    Private Sub DefineImageExstensions()
        Try

            gLoadExtsNoEcw = GetLoadExtensions(False)
            gLoadExts = GetLoadExtensions(True)
            ' The strings are reset before appending, so a repeat call rebuilds them instead of
            ' doubling them. An empty extension array leaves both strings empty.
            gLoadExts1 = ""
            gLoadExts2 = ""
            For ic As Integer = 0 To gLoadExts.Length - 1
                ' IIf evaluates both branches and returns Object, hence the ToString. Only entries
                ' after the first get a separator, and every extension is lowercased.
                gLoadExts1 = gLoadExts1 & IIf(ic > 0, ", ", "").ToString & "*." & gLoadExts(ic).ToLower
                gLoadExts2 = gLoadExts2 & IIf(ic > 0, ";", "").ToString & "*." & gLoadExts(ic).ToLower
            Next

            gSaveExts = GetSaveExtensions()
            gSaveExts1 = ""
            gSaveExts2 = ""
            ' The save list is formatted with the same two separators as the load list.
            For ic As Integer = 0 To gSaveExts.Length - 1
                gSaveExts1 = gSaveExts1 & IIf(ic > 0, ", ", "").ToString & "*." & gSaveExts(ic).ToLower
                gSaveExts2 = gSaveExts2 & IIf(ic > 0, ";", "").ToString & "*." & gSaveExts(ic).ToLower
            Next

        Catch ex As Exception

            FatalError(New ErrorMessage(ex))
            End

        End Try

    End Sub

    ''' <summary>
    ''' Walks the control tree recursively and gives container-like controls the system control
    ''' colour. It recurses only into MdiClient, Panel, TabControl and StatusBar. TabPages are
    ''' recoloured when found under a TabControl, but their own children are not visited. Unlike the
    ''' other routines, it has no Try, so exceptions reach the caller.
    ''' </summary>
    Private Sub SetColor(ByVal lContainer As Control)

#Region "Procedure - SetColor"


        For Each lControl As Control In lContainer.Controls
            If TypeOf lControl Is frmMdi Or TypeOf lControl Is MdiClient Or TypeOf lControl Is Panel Or TypeOf lControl Is TabControl Or TypeOf lControl Is TabPage Or TypeOf lControl Is StatusBar Then
                lControl.BackColor = SystemColors.Control
            End If
            If TypeOf lControl Is MdiClient Or TypeOf lControl Is Panel Or TypeOf lControl Is TabControl Or TypeOf lControl Is StatusBar Then
                SetColor(lControl)
            End If
        Next

#End Region

    End Sub

    ''' <summary>
    ''' Applies the default UI state. The status bar is shown and its menu item is checked, so the
    ''' two start out consistent.
    ''' </summary>
    Private Sub LoadSettingsFactory()
        Try

            pnlStatusbar.Visible = True
            mnuUtStatusBarShow.Checked = True

        Catch ex As Exception

            ' As elsewhere, any failure is fatal and ends the application.
            FatalError(New ErrorMessage(ex))
            End

        End Try

    End Sub

#End Region

#Region "Property"
#End Region

#Region "Function"

#End Region

End Class
