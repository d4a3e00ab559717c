' Shows the current map as a textured 3D terrain in a HelixToolkit WPF viewport hosted inside a
' WinForms form, with optional waypoints, tracks and two kinds of grid drawn over it. The load
' handler reads the map bounds and the projected-meter center, builds a 301 by 301 vertex mesh
' whose heights come from the elevation model and whose texture is the map image, then adds a sun
' light and applies the toolbar defaults. Every overlay uses the same frame: projected map meters
' minus the center for X and Y, and elevation meters for Z. Each overlay is built the first time
' its checkbox is ticked and is afterwards only added to or removed from the viewport. Vertical
' exaggeration rescales the mesh from a saved copy of its vertices and gives each overlay a shared
' scale-then-lift transform. Mouse, button and key handlers report coordinates under the cursor,
' open tooltips and move the camera around its look-at point.
Imports System.Windows
Imports System.Drawing.Imaging
Imports System.Windows.Controls
Imports System.Windows.Media
Imports System.Windows.Media.Imaging
Imports System.Windows.Media.Media3D
Imports System.Windows.Input
Imports System.Windows.Threading
Imports System.ComponentModel
Imports System.Windows.Controls.Primitives
Imports HelixToolkit.Wpf
Imports Cartography.XsdGpx
Imports Cartography.XsdGpxOkmap
Imports Cartography.XsdGpxStyle
Imports Cartography.Functions
Imports Cartography.FunctionsCoord
Imports Cartography.FunctionsEle

''' <summary>
''' Every catch block except the one in the exaggeration slider handler ends with End after
''' FatalError or a message box, which stops the whole program, so no method here carries on after a
''' failure.
''' </summary>
Public Class frmMap3D

    ' Valores por defecto de la mesh
    Private Const cNumCellsXY As Integer = 300
    ''' <summary>
    ''' Defaults restored by SetToolbarDefault and by right-clicking a slider. FOV is in degrees;
    ''' the other three are percentages that the handlers divide by 100, so 100 gives factor 1.0 and
    ''' 50 gives brightness 0.5. cNumCellsXY above gives 300 cells per side, so the mesh has 301 x
    ''' 301 = 90601 vertices, and each grid line is sampled at 301 points.
    ''' </summary>
    Private Const cDefaultFOV = 45
    Private Const cDefaultMapOpacity = 100
    Private Const cDefaultZExaggeration = 100
    Private Const cDefaultIlluminationIntensity = 50

    ' Valores límite de la vista
    Private Const cFOVMin As Double = 30.0
    Private Const cFOVMax As Double = 75.0

    ' Máximo de líneas para las que se crea la lista
    Private Const cGridMaxLines As Integer = 300

    ' Valores para desplazar los elementos de la malla y los waypoints
    Private Const cZOffsetGrid As Short = 20    ' 20 metros para el grid
    ''' <summary>
    ''' ApplyZExaggeration adds these lifts after the vertical scale, so they stay fixed in meters
    ''' at any exaggeration. Grid and track lines sit 20 m above the scaled height, grid labels 200
    ''' m above it and waypoint icons 180 m above it.
    ''' </summary>
    Private Const cZOffsetLabel As Short = 200  ' 200 metros para el label del grid
    Private Const cZOffsetIcon As Short = 180   ' 180 metros para los iconos

    ''' <summary>
    ''' An icon's world size is its pixel size times this factor, so a 32 x 32 pixel icon becomes a
    ''' 32 m square billboard.
    ''' </summary>
    Private Const cScaleFactorSize As Double = 1.0 ' escala para los iconos de los waypoints

    ' Malla
    Private mLonMin, mLonMax As Double
    ''' <summary>
    ''' Map bounds in degrees, taken from the map metadata; the lat/lon grid, the waypoint filter
    ''' and the track-in-map test compare against them.
    ''' </summary>
    Private mLatMin, mLatMax As Double
    ''' <summary>
    ''' Projected meters of the image's four pixel corners. The mesh interpolates bilinearly between
    ''' them, and the metric grid uses their bounding box.
    ''' </summary>
    Private mCartMetersTL, mCartMetersTR, mCartMetersBL, mCartMetersBR As CartMeters
    ''' <summary>
    ''' Mean of the four corners. It is subtracted from every projected point so the scene sits
    ''' around the origin, and it is added back when a hit position is turned into map coordinates.
    ''' </summary>
    Private mXCenter, mYCenter As Double

    ' Viewport 3D (Controles WPF)
    Private viewport As HelixToolkit.Wpf.HelixViewport3D = Nothing

    ' Terreno
    Private terrainModel As ModelVisual3D = Nothing
    Private sunLight As HelixToolkit.Wpf.SunLight = Nothing
    Private mapBrush As ImageBrush = Nothing
    Private mapMaterial As DiffuseMaterial = Nothing

    ''' <summary>
    ''' The live mesh whose Z values ApplyZExaggeration rewrites in place.
    ''' </summary>
    Private terrainMesh As MeshGeometry3D = Nothing
    ''' <summary>
    ''' Copy of the vertices as first built, so each exaggeration change scales from these values
    ''' and repeated slider moves do not compound.
    ''' </summary>
    Private basePositions As List(Of Point3D) = Nothing

    ' Grid
    Private gridLatLonLines As List(Of HelixToolkit.Wpf.LinesVisual3D) = Nothing
    ''' <summary>
    ''' Overlay lists stay Nothing until their first build; the ShowHide methods use that Nothing
    ''' test to decide whether to build them.
    ''' </summary>
    Private gridLatLonLabels As List(Of HelixToolkit.Wpf.BillboardTextVisual3D) = Nothing
    Private gridMetricLines As List(Of HelixToolkit.Wpf.LinesVisual3D) = Nothing
    Private gridMetricLabels As List(Of HelixToolkit.Wpf.BillboardTextVisual3D) = Nothing

    ''' <summary>
    ''' Each billboard keeps its waypoint so a click can build the tooltip from it.
    ''' </summary>
    Private wptIcons As List(Of WptBillboardVisual3D) = Nothing  ' waypoints

    ''' <summary>
    ''' One visual per drawn track segment, each holding its track and segment for the click
    ''' tooltip.
    ''' </summary>
    Private trkLines As List(Of TrkLinesVisual3D) = Nothing      ' tracks segments

    ' Tooltip
    Private hoverToolTip As New System.Windows.Controls.ToolTip()
    Private lastHovered As WptBillboardVisual3D = Nothing

    ' zoom suavizado
    Private zoomTargetFactor As Double
    ''' <summary>
    ''' zoomCurrentFactor is the cumulative zoom applied by the running animation, starting at 1.0;
    ''' zoomTargetFactor is where it stops, and zoomStep is the multiplier applied on each tick.
    ''' </summary>
    Private zoomCurrentFactor As Double
    Private zoomStep As Double
    Private zoomTimer As DispatcherTimer

    ''' <summary>
    ''' Counts mesh vertices with no elevation, including those skipped after a cancel;
    ''' CreateTerrainModel resets it and the load handler reports it.
    ''' </summary>
    Private mNumMissingElevations As Integer = 0

    ''' <summary>
    ''' One progress window shared by the terrain, waypoint and track builds; each build clears
    ''' CancelRequested first and hides the window in its Finally block.
    ''' </summary>
    Private mFrmShowProgressStop As New frmShowProgressStop

    ''' <summary>
    ''' Scales the form to the preferred percentage and applies the colour theme once the designer
    ''' controls exist.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ' Se ajusta la resolución de la pantalla
        WinForm.FunctionsResolution.ResizeFormResolution(Me, gPreferences.general.scalePercent)

        ' Se carga el tema (colores)
        WinForm.FunctionsTheme.LoadTheme(Me, gPreferences.general.theme)

    End Sub

#Region "Métodos Form"

    ''' <summary>
    ''' The order matters: bounds and center must be known before the viewport content is built, the
    ''' viewport must exist before the terrain and light are added to it, and the brush and light
    ''' must exist before SetToolbarDefault calls the slider handlers that write to them.
    ''' </summary>
    Private Sub frmMap3D_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            ' Load layout
            LoadLayout("")

            ' Inicializa variables
            Initialize()

            ' Creates the HelixViewport3D and hosts it; every later step adds children to it or
            ' reads its camera.
            Initialize3DViewport()

            ' muestra el progreso
            mFrmShowProgressStop.Show(Me)

            ' Carga el terreno
            CreateTerrainModel()

            ' Inicializa la luz del sol
            CreateLights()

            ' Zoom por defecto
            SetToolbarDefault()

            ' Aplica el zoom y el exageración
            ApplyZExaggeration()

            ' Zoom to fit
            viewport.ZoomExtents()

            ' Evento cuando se mueve el mouse sobre el terreno
            AddHandler viewport.MouseMove, AddressOf Viewport_MouseMove

            ' Evento para activar el tooltip de los waypoints
            AddHandler viewport.MouseDown, AddressOf Viewport_MouseDown

            ' A camera move closes any open tooltip, which is placed in screen coordinates and
            ' would otherwise float away from its object.
            AddHandler viewport.CameraChanged, AddressOf Viewport_CameraChanged

            ' Shown only after the whole scene is built, with {0} replaced by the count gathered
            ' during the terrain build.
            If mNumMissingElevations > 0 Then
                Forms.MessageBox.Show(My.Resources.Messages.PointsWithMissingElevation.Replace("{0}", mNumMissingElevations.ToString),
                                Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Attached to the inner viewport's Loaded event, because the camera controller it configures
    ''' is only ready once that viewport has loaded.
    ''' </summary>
    Private Sub Viewport_Loaded(sender As Object, e As RoutedEventArgs)

        Try
            ' Inertia keeps the camera moving briefly after a drag. The two sensitivities scale
            ' how far a drag rotates and how far a wheel step zooms, and rotation pivots on the
            ' point under the cursor.
            viewport.CameraController.IsInertiaEnabled = True
            viewport.CameraController.RotationSensitivity = 1.5
            viewport.CameraController.ZoomSensitivity = 4.0
            viewport.CameraController.RotateAroundMouseDownPoint = True

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub frmMap3D_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        Try
            ' Hide progress form
            If mFrmShowProgressStop IsNot Nothing AndAlso Not mFrmShowProgressStop.Visible Then
                mFrmShowProgressStop.Visible = False
                mFrmShowProgressStop.Invalidate()
            End If

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Tears down in order: progress window, saved layout, then viewport content, the viewport's
    ''' dispatcher and the hosting ElementHost.
    ''' </summary>
    Private Sub frmMap3D_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        Try

            ' Hide progress form
            If mFrmShowProgressStop IsNot Nothing Then mFrmShowProgressStop.Close()

            SaveLayout("")

            RemoveHandler viewport.Loaded, AddressOf Viewport_Loaded

            ' Limpiar viewport si existe
            If viewport IsNot Nothing Then

                ' Removing every child drops the terrain, light and any overlays from the scene
                ' before the references are cleared.
                viewport.Children.Clear()
                terrainModel = Nothing

                ' Detener el Dispatcher si aún está activo
                Dim disp As System.Windows.Threading.Dispatcher = viewport.Dispatcher
                ' The check avoids a second shutdown request while one is under way, and leaves
                ' the dispatcher of the calling thread running.
                If disp IsNot Nothing AndAlso Not disp.HasShutdownStarted AndAlso
                    disp.Thread IsNot System.Threading.Thread.CurrentThread Then
                    disp.InvokeShutdown()
                End If

            End If

            viewport = Nothing

            ' Detaching the WPF child before Dispose leaves the host empty when it is released.
            If ElementHost1 IsNot Nothing Then
                ElementHost1.Child = Nothing
                ElementHost1.Dispose()
                ElementHost1 = Nothing
            End If

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Fills the state the other methods depend on: title, bounds in degrees, corner positions and
    ''' center in projected meters, and the loaded GPX documents.
    ''' </summary>
    Private Sub Initialize()

        Try

            ' Titulo del formulario
            Dim mapFile As New IO.FileInfo(gMapFiles(0))
            Me.Text = mapFile.Name

            ' Coodenadas maxima y mínima que se va a visualizar
            mLonMin = Convert.ToDouble(gMap.metadata.bounds.minlon)
            mLonMax = Convert.ToDouble(gMap.metadata.bounds.maxlon)
            mLatMin = Convert.ToDouble(gMap.metadata.bounds.minlat)
            mLatMax = Convert.ToDouble(gMap.metadata.bounds.maxlat)

            ' Se calculan las coordenadas cartesianas

            mCartMetersTL = PixToDist(New System.Drawing.Point(0, 0), gMap)
            mCartMetersTR = PixToDist(New System.Drawing.Point(gMap.size.width, 0), gMap)
            mCartMetersBL = PixToDist(New System.Drawing.Point(0, gMap.size.height), gMap)
            mCartMetersBR = PixToDist(New System.Drawing.Point(gMap.size.width, gMap.size.height), gMap)

            ' The center is the plain average of the corners; for corner X values 0, 1000, 0 and
            ' 1000 it is 500, and Y works the same way.
            mXCenter = (mCartMetersTL.X + mCartMetersTR.X + mCartMetersBL.X + mCartMetersBR.X) / 4.0
            mYCenter = (mCartMetersTL.Y + mCartMetersTR.Y + mCartMetersBL.Y + mCartMetersBR.Y) / 4.0

            ' Reads files of gpx and insert into gpx master
            For Each file In gGpxFiles
                ' Each file is parsed and appended to gGpxs, which DrawWpt and DrawTrk read later.
                Dim gpx As gpx = FunctionsXml.LoadGpx(file)
                gGpxs.Add(gpx)
            Next ' For Each file In gGpxFiles

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub Initialize3DViewport()

        Try

            ' The viewport overlays start from the state of their checkboxes, so restored settings
            ' take effect at once.
            viewport = New HelixViewport3D()
            viewport.ShowViewCube = Me.chkShowViewCube.Checked        ' Mostrar ViewCube
            viewport.ShowCoordinateSystem = Me.chkShowAxes.Checked    ' Mostrar ejes
            viewport.ShowFrameRate = Me.chkShowFPS.Checked            ' Show Fotros por segundo (FPS)
            viewport.ShowCameraInfo = Me.chkShowCameraInfo.Checked    ' Show camera info

            viewport.IsPanEnabled = True                ' Habilita desplazamiento pantalla
            viewport.IsZoomEnabled = True               ' Habilita zoom
            viewport.IsRotationEnabled = True           ' Habilita rotación
            viewport.RotateAroundMouseDownPoint = True  ' Rotar con el mouse
            ' Turntable rotation spins around the vertical axis and tilts, so the Z-up terrain
            ' does not roll.
            viewport.CameraRotationMode = CameraRotationMode.Turntable

            ' Zoom-to-fit also runs when the viewport finishes loading, besides the explicit
            ' ZoomExtents call in the load handler.
            viewport.ZoomExtentsWhenLoaded = True       ' Zoom-fit to screen after loading the model

            Dim cam As PerspectiveCamera = viewport.Camera

            ' +Y is north in projected meters, so the initial view faces north, tilted downward,
            ' with +Z (elevation) as up.
            cam.LookDirection = New Vector3D(0, 1, -0.5) ' mirando un poco hacia abajo
            cam.UpDirection = New Vector3D(0, 0, 1)      ' Norte arriba
            ' Set again by trbFOV_Scroll when SetToolbarDefault applies the default.
            cam.FieldOfView = 45

            ' evento viewport cargado
            AddHandler viewport.Viewport.Loaded, AddressOf Viewport_Loaded

            ' Hosting the WPF viewport inside the WinForms ElementHost is what makes it visible on
            ' the form.
            ElementHost1.Child = viewport

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

#End Region

#Region "Evento MouseMove para informar de las coordenadas"

    ''' <summary>
    ''' Turns the 3D hit under the cursor back into map coordinates for the three coordinate labels
    ''' and the elevation label.
    ''' </summary>
    Private Sub Viewport_MouseMove(sender As Object, e As System.Windows.Input.MouseEventArgs)

        Try

            ' Obtener posición del mouse en el viewport
            Dim mousePos As Point = e.GetPosition(viewport)

            ' Buscar hits en el viewport
            Dim hits As IList(Of PointHitResult) = Viewport3DHelper.FindHits(viewport.Viewport, mousePos)

            ' Clears all four labels when the cursor is over empty space, so stale values are not
            ' shown.
            If hits.Count = 0 Then
                stsLblCoordinates.Text = ""
                stsLblCoordinates2.Text = ""
                stsLblCoordinates3.Text = ""
                stsLblElevation.Text = ""
                Return
            End If

            ' Buscar hit del terreno
            For Each hit As PointHitResult In hits

                ' Every hit whose visual is a ModelVisual3D writes the labels, so the last such
                ' hit in the list decides what is shown.
                If TypeOf hit.Visual Is ModelVisual3D Then

                    ' hitPos.Z includes the exaggeration, so dividing by the slider percentage
                    ' below recovers meters: Z 1500 at 150 % gives 1500 * 100 / 150 = 1000 m. That
                    ' value is then divided by gElevationScale and rounded to the preferred
                    ' decimals for display.
                    Dim hitPos = hit.Position

                    ' Adding the center back undoes the shift applied when the scene was built; Z
                    ' is set to 0 because only X and Y take part in the inverse projection.
                    Dim cart As New CartMeters(hitPos.X + mXCenter, hitPos.Y + mYCenter, 0) ' ignorar Z
                    Dim geoRad As GeoCoordRad = cart.ProjectionInverse(gMapDatum, gMap.projectionPreset.projection)

                    ' Elevation
                    Dim Ele As Double = (hitPos.Z * 100) / trbZExaggeration.Value

                    ' Coordinates
                    stsLblCoordinates.Text = GetCoordString(gPreferences.general.viewDegree,
                                                            Cartography.Functions.RadToDeg(geoRad.Longitude),
                                                            Cartography.Functions.RadToDeg(geoRad.Latitude),
                                                            gMapDatum, gMapDatum, gMap.projectionPreset.projection,
                                                            gPreferences.general.viewDecimalDeg,
                                                            gPreferences.general.viewDecimalMin,
                                                            gPreferences.general.viewDecimalSec,
                                                            gPreferences.general.viewDecimalRad,
                                                            gPreferences.general.viewDecimalMet, "  ")

                    ' The three labels can show the same point in three different formats, chosen
                    ' by viewDegree, viewDegree2 and viewDegree3, with the same decimals settings.
                    stsLblCoordinates2.Text = GetCoordString(gPreferences.general.viewDegree2,
                                                             Cartography.Functions.RadToDeg(geoRad.Longitude),
                                                             Cartography.Functions.RadToDeg(geoRad.Latitude),
                                                             gMapDatum, gMapDatum, gMap.projectionPreset.projection,
                                                             gPreferences.general.viewDecimalDeg,
                                                             gPreferences.general.viewDecimalMin,
                                                             gPreferences.general.viewDecimalSec,
                                                             gPreferences.general.viewDecimalRad,
                                                             gPreferences.general.viewDecimalMet, "  ")

                    stsLblCoordinates3.Text = GetCoordString(gPreferences.general.viewDegree3,
                                                             Cartography.Functions.RadToDeg(geoRad.Longitude),
                                                             Cartography.Functions.RadToDeg(geoRad.Latitude),
                                                             gMapDatum, gMapDatum, gMap.projectionPreset.projection,
                                                             gPreferences.general.viewDecimalDeg,
                                                             gPreferences.general.viewDecimalMin,
                                                             gPreferences.general.viewDecimalSec,
                                                             gPreferences.general.viewDecimalRad,
                                                             gPreferences.general.viewDecimalMet, "  ")

                    ' Elevation
                    stsLblElevation.Text = Math.Round(Ele / gElevationScale, gPreferences.elevation.decimal).ToString +
                            " " + gElevationNick
                End If
            Next

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

#End Region

#Region "Evento MouseClic para abrir tooltip del waypoint"

    ''' <summary>
    ''' On a click, picks the first object under the cursor and opens a waypoint or track tooltip
    ''' for it, or closes the tooltip when there is nothing relevant there.
    ''' </summary>
    Private Sub Viewport_MouseDown(sender As Object, e As System.Windows.Input.MouseButtonEventArgs)

        Try

            ' Obtener posición del mouse en el viewport
            Dim mousePos As Point = e.GetPosition(viewport)

            ' Buscar hits en el viewport
            Dim hits As IList(Of PointHitResult) = Viewport3DHelper.FindHits(viewport.Viewport, mousePos)

            ' A click on empty space closes any open tooltip.
            If hits.Count = 0 Then
                ' no hay objetos bajo el cursor → cerramos el tooltip si estaba abierto
                hoverToolTip.IsOpen = False
                lastHovered = Nothing
                Return
            End If

            ' Coge el primer visual tocado por el rayo
            Dim hitVisual As System.Windows.Media.Media3D.Visual3D = hits(0).Visual

            ' Only hits(0), the nearest object along the ray, is tested, so an icon in front of a
            ' track line takes precedence.
            If TypeOf hitVisual Is WptBillboardVisual3D Then

                ' abrir nuevo tooltip
                Dim billboardHovered As WptBillboardVisual3D = TryCast(hitVisual, WptBillboardVisual3D)

                ' Billboards without a waypoint attached are ignored and leave the current tooltip
                ' as it is.
                If billboardHovered IsNot Nothing AndAlso billboardHovered.Wpt IsNot Nothing Then

                    ' posición relativa del viewport para el tooltip
                    Dim pos = e.GetPosition(viewport)

                    ' obtenemos el texto (misma función que ya usas)
                    Dim tooltipText As String = GetWptTooltipText(billboardHovered.Wpt)

                    ' mostramos el mismo tooltip con otro contenido
                    OpenTooltip(tooltipText, pos)

                End If

            ElseIf TypeOf hitVisual Is TrkLinesVisual3D Then

                ' abrir nuevo tooltip
                Dim lineHovered As TrkLinesVisual3D = TryCast(hitVisual, TrkLinesVisual3D)

                ' The visual carries both its track and segment, so the tooltip can be built
                ' without searching the GPX data.
                If lineHovered IsNot Nothing AndAlso lineHovered.Trk IsNot Nothing Then

                    ' posición relativa del viewport para el tooltip
                    Dim pos = e.GetPosition(viewport)

                    ' obtenemos el texto (misma función que ya usas)
                    Dim tooltipText As String = GetTrkSegTooltipText(lineHovered.Trk, lineHovered.Seg)

                    ' mostramos el mismo tooltip con otro contenido
                    OpenTooltip(tooltipText, pos)

                End If

            Else
                ' no hay objetos bajo el cursor → cerramos el tooltip si estaba abierto
                hoverToolTip.IsOpen = False
                lastHovered = Nothing
            End If

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Reuses the single hoverToolTip, replacing its text and moving it, so at most one tip is open
    ''' at a time.
    ''' </summary>
    Private Sub OpenTooltip(tipText As String, pos As Point)

        Try

            ' Se desplaza el punto x pixels
            Dim offsetLabel As New Point(2, -24)

            hoverToolTip.Content = tipText
            hoverToolTip.PlacementTarget = viewport
            ' With RelativePoint, the offsets are measured from the viewport's top-left corner: a
            ' click at (100, 200) places the tip at (102, 176), just right of and above the
            ' cursor.
            hoverToolTip.Placement = PlacementMode.RelativePoint
            hoverToolTip.HorizontalOffset = pos.X + offsetLabel.X
            hoverToolTip.VerticalOffset = pos.Y + offsetLabel.Y
            hoverToolTip.IsOpen = True

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Builds multi-line tooltip text from the waypoint's fields; name and coordinates are always
    ''' present, and every other part gets its own line only when it is non-empty.
    ''' </summary>
    Private Function GetWptTooltipText(ByVal wpt As wptType) As String

        Try

            ' The waypoint's degrees are in the GPX datum, as in the lists and the map's tips.
            Dim coordText As String = GetCoordString(gPreferences.general.viewDegree,
                                                Convert.ToDouble(wpt.lon),
                                                Convert.ToDouble(wpt.lat),
                                                gGpxDatum, gMapDatum, gMap.projectionPreset.projection,
                                                gPreferences.general.viewDecimalDeg,
                                                gPreferences.general.viewDecimalMin,
                                                gPreferences.general.viewDecimalSec,
                                                gPreferences.general.viewDecimalRad,
                                                gPreferences.general.viewDecimalMet, "  ")

            ' Elevation is included only when the GPX marked it as present, converted by
            ' gElevationScale and rounded to the preferred decimals.
            Dim strElev As String = If(wpt.peleSpecified, My.Resources.Messages.DescEle + ": " +
               Math.Round(Convert.ToDouble(wpt.ele) / gElevationScale,
                        gPreferences.elevation.decimal).ToString +
                        " " + gElevationNick, "")

            ' The time is shown only when present, converted to local time with the general "G"
            ' format.
            Dim strDatetime As String = Format(If(wpt.ptimeSpecified,
                                                  Format(wpt.time.ToLocalTime, "G"), ""))

            Dim encodeLinks As String = EncodeGpxLinks(wpt.linkCollection)
            ' Order of parts: name, comment, description, source, type, coordinates, elevation,
            ' time, links.
            Return My.Resources.Messages.DescWpt + ": " + wpt.name +
                    If(wpt.cmt <> "", vbCrLf + wpt.cmt, "") +
                    If(wpt.desc <> "", vbCrLf + wpt.desc, "") +
                    If(wpt.src <> "", vbCrLf + wpt.src, "") +
                    If(wpt.type <> "", vbCrLf + wpt.type, "") +
                    vbCrLf + coordText +
                    If(strElev <> "", vbCrLf + strElev, "") +
                    If(strDatetime <> "", vbCrLf + strDatetime, "") +
                    If(encodeLinks <> "", vbCrLf + My.Resources.Messages.DescLink +
                       ": " + encodeLinks, "")

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Function

    ''' <summary>
    ''' Builds the track tip from the track's name, comment, description and links, each optional
    ''' part on its own line only when it is non-empty.
    ''' </summary>
    Private Function GetTrkSegTooltipText(ByVal trk As trkType,
                                          ByVal seg As trksegType) As String

        Try

            Dim encodeLinks As String = EncodeGpxLinks(trk.linkCollection)
            Return My.Resources.Messages.DescTrk + ": " + trk.name +
                    If(trk.cmt <> "", vbCrLf + trk.cmt, "") +
                    If(trk.desc <> "", vbCrLf + trk.desc, "") +
                    If(encodeLinks <> "", vbCrLf + My.Resources.Messages.DescLink +
                       ": " + encodeLinks, "")

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Function

    ''' <summary>
    ''' Any camera move closes the tooltip, whose position is only valid for the view in which it
    ''' was opened.
    ''' </summary>
    Private Sub Viewport_CameraChanged(sender As Object, e As System.Windows.RoutedEventArgs)

        Try
            ' Cerrar tooltip
            hoverToolTip.IsOpen = False
            lastHovered = Nothing

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Builds the terrain: vertex positions and texture coordinates row by row with progress and
    ''' cancel, triangle indices, then a material from the map image applied to both faces and added
    ''' to the viewport.
    ''' </summary>
    Private Sub CreateTerrainModel()

        Try

            ' Clear flag
            mFrmShowProgressStop.CancelRequested = False
            ' The progress window is reset and shown before the long vertex loop.
            mFrmShowProgressStop.UpdateProgress(0, "")
            mFrmShowProgressStop.Visible = True

            ' Reset so the count shown after loading covers only this build.
            mNumMissingElevations = 0

            ' Número de segmentos de la malla
            Dim NumCellsX As Integer = cNumCellsXY
            Dim NumCellsY As Integer = cNumCellsXY

            ' Crear la malla 3D del terreno en coordenadas metros cartesianos
            Dim meshBuilder As New MeshGeometry3D() With
            {
                .Positions = New Point3DCollection(CInt((NumCellsX + 1) * (NumCellsY + 1))),
                .TextureCoordinates = New PointCollection(CInt((NumCellsX + 1) * (NumCellsY + 1)))}

            ' Generar vértices de malla
            Dim cart As New CartMeters(0, 0, 0)
            ' Once a cancel is seen, abort stays True for the remaining rows, so those vertices
            ' are still added with height 0 and the mesh keeps its full 301 x 301 layout for the
            ' triangle indices.
            Dim abort As Boolean = False

            For iy As Integer = 0 To NumCellsY
                ' Flag to stop processing
                If mFrmShowProgressStop.CancelRequested Then
                    abort = True
                End If
                Dim progress As Integer = 100
                ' Progress is the row fraction, e.g. row 150 of 300 gives 50, and the last row is
                ' forced to 100.
                If iy <> NumCellsY Then progress = CInt(iy / NumCellsY * 100)
                mFrmShowProgressStop.UpdateProgress(progress,
                        My.Resources.Messages.CeateTerrainModel.Replace("{0}", progress.ToString) _
                        .Replace("{1}", mNumMissingElevations.ToString))
                ' Rows run from the top edge (iy = 0) to the bottom edge, and columns run left to
                ' right, matching the vertex index order used for the triangles.
                For ix As Integer = 0 To NumCellsX
                    ' Texture WGS84 x, y between 0 and 1
                    Dim u As Double = CDbl(ix) / NumCellsX
                    ' u and v go from 0 to 1 across and down. They serve as both the texture
                    ' coordinates and the bilinear weights below: (0,0) gives the top-left corner,
                    ' (1,1) the bottom-right corner, and (0.5,0.5) the mean of all four corners.
                    Dim v As Double = CDbl(iy) / NumCellsY

                    ' Interpolar dentro de la malla para x, y en coordenadas metros cartesianos

                    Dim wx = (1 - u) * (1 - v) * mCartMetersTL.X +
                             u * (1 - v) * mCartMetersTR.X +
                             (1 - u) * v * mCartMetersBL.X +
                             u * v * mCartMetersBR.X

                    Dim wy = (1 - u) * (1 - v) * mCartMetersTL.Y +
                             u * (1 - v) * mCartMetersTR.Y +
                             (1 - u) * v * mCartMetersBL.Y +
                             u * v * mCartMetersBR.Y

                    ' Shifting by the center keeps the scene around the origin; the projected X
                    ' and Y themselves are kept in wx and wy for the elevation lookup.
                    Dim x As Double = wx - mXCenter
                    Dim y As Double = wy - mYCenter

                    ' Get height with OkMap elevation
                    Dim z As Short = 0

                    ' After a cancel, no elevation is looked up; the vertex is counted as missing
                    ' and keeps height 0.
                    If abort Then

                        mNumMissingElevations += 1

                    Else

                        cart.X = wx
                        cart.Y = wy

                        ' The vertex is inverse-projected to geographic radians and converted from
                        ' the map datum to the standard datum before the elevation lookup.
                        Dim geo As GeoCoordRad = cart.ProjectionInverse(gMapDatum, gMap.projectionPreset.projection)
                        ' Point not defined for this projection: treated as missing elevation
                        z = If(geo Is Nothing, Short.MinValue, GetElevation(ConvDatum(geo, gMapDatum, gStdDatum), gDirDem, gDemManager,
                                     gPreferences.demAv.priority, gPreferences.demAv.interpolation))
                        ' Short.MinValue marks an unknown height from GetElevation or an
                        ' unprojectable point; such a vertex is counted and flattened to 0.
                        If z = Short.MinValue Then
                            ' Counter
                            mNumMissingElevations += 1
                            z = 0
                        End If

                    End If

                    ' The height is scaled by the slider percentage in effect when the mesh is
                    ' built, e.g. 1200 m at 100 stays 1200.
                    Dim zExag As Double = ((z * trbZExaggeration.Value) / 100)

                    ' Add vertice
                    meshBuilder.Positions.Add(New Point3D(x, y, zExag))
                    ' One texture coordinate per vertex, in the same order as the positions.
                    meshBuilder.TextureCoordinates.Add(New Point(u, v))

                Next ix
            Next iy

            ' Completes the bar before the triangle pass, which reports no progress.
            mFrmShowProgressStop.UpdateProgress(100, "")

            ' Add triangles (CCW winding if you want front faces to point up)
            For y As Integer = 0 To NumCellsY - 1
                For x As Integer = 0 To NumCellsX - 1
                    ' Each cell uses the four vertices around it in the row-major layout of 301
                    ' per row: at x = 0, y = 0, the indices are 0, 1, 301 and 302, giving
                    ' triangles (0, 301, 1) and (1, 301, 302).
                    Dim i0 As Integer = y * (NumCellsX + 1) + x
                    Dim i1 As Integer = i0 + 1
                    Dim i2 As Integer = i0 + (NumCellsX + 1)
                    Dim i3 As Integer = i2 + 1

                    ' Both triangles use the same winding, so all faces of the mesh point the same
                    ' way.
                    meshBuilder.TriangleIndices.Add(i0)
                    meshBuilder.TriangleIndices.Add(i2)
                    meshBuilder.TriangleIndices.Add(i1)

                    meshBuilder.TriangleIndices.Add(i1)
                    meshBuilder.TriangleIndices.Add(i2)
                    meshBuilder.TriangleIndices.Add(i3)
                Next x
            Next y

            ' basePositions gets its own copy of the positions, so rewriting terrainMesh.Positions
            ' later leaves the originals intact.
            terrainMesh = meshBuilder
            basePositions = New List(Of Point3D)(meshBuilder.Positions)

            ' 1) Construir la ruta del archivo temporal del mapa
            Dim tmpImagePath As String = IO.Path.Combine(gTmpFolder, gMap.filename)

            ' 2) Inicia la imagen usando ese archivo de disco
            Dim mapImage As New BitmapImage()

            Try
                ' The map image is read from the temporary folder under the map's file name.
                mapImage.BeginInit()
                mapImage.UriSource = New Uri(tmpImagePath, UriKind.Absolute)
                ' OnLoad reads the whole image into memory during EndInit, so the file is not
                ' needed afterwards.
                mapImage.CacheOption = BitmapCacheOption.OnLoad
                mapImage.EndInit()
                ' A frozen bitmap cannot be modified and can be shared across threads, which lets
                ' WPF use it without change tracking.
                mapImage.Freeze()   ' freeze tu imagen para que sea thread-safe y más eficiente

            Catch ex As Exception
                ' Not supported image format
                Forms.MessageBox.Show(My.Resources.Messages.NoSuppImageType.Replace("{0}", New IO.FileInfo(tmpImagePath).Extension),
                                Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End
            End Try

            ' 3) Crear el ImageBrush y aplicar opacidad
            mapBrush = New ImageBrush(mapImage) With {
                        .Opacity = trbMapOpacity.Value / 100,
                        .Stretch = Stretch.Fill}

            ' Because the brush is kept in mapBrush, the opacity slider can change it later
            ' without rebuilding the material.
            mapMaterial = New DiffuseMaterial(mapBrush)

            ' Asignar material y visual

            Dim geometryModel As New GeometryModel3D(terrainMesh, mapMaterial) With
            {
            .BackMaterial = mapMaterial}  ' para que se vea desde el otro lado

            ' The mesh is wrapped in a ModelVisual3D, which is the visual type that the mouse-move
            ' handler looks for in its hit list.
            terrainModel = New ModelVisual3D() With
            {
            .Content = geometryModel}

            ' Añadir al viewport 3D
            viewport.Children.Add(terrainModel)

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
            ' apaga la barra
        Finally
            ' The progress window is hidden on success and on failure alike.
            mFrmShowProgressStop.Visible = False
        End Try

    End Sub

    ''' <summary>
    ''' Adds a directional sun light whose brightness follows the illumination slider, e.g. 50 gives
    ''' 0.5; the slider handler later changes the same light object.
    ''' </summary>
    Private Sub CreateLights()

        Try

            ' Instanciar la luz direccional HelixToolkit.Wpf.SunLight
            sunLight = New HelixToolkit.Wpf.SunLight() With
            {
            .Brightness = trbIlluminationIntensity.Value / 100}
            viewport.Children.Add(sunLight)

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Restores the slider defaults and switches on waypoints, tracks and the view cube.
    ''' </summary>
    Private Sub SetToolbarDefault()

        Try
            ' Camera FOV
            trbFOV.Value = cDefaultFOV
            ' Setting Value in code does not raise the Scroll event, so each slider handler is
            ' called directly to update the camera, brush, mesh, light and labels.
            trbFOV_Scroll(trbFOV, New EventArgs())
            ' Map opacity
            trbMapOpacity.Value = cDefaultMapOpacity
            trbMapOpacity_Scroll(trbMapOpacity, New EventArgs())

            ' Z Exaggeration
            trbZExaggeration.Value = cDefaultZExaggeration
            trbZExaggeration_Scroll(trbZExaggeration, New EventArgs())

            ' Sun illumination
            trbIlluminationIntensity.Value = cDefaultIlluminationIntensity
            trbIlluminationIntensity_Scroll(trbIlluminationIntensity, New EventArgs())

            ' Checks
            chkWaypoints.Checked = True
            ' Each Checked assignment raises CheckedChanged only when the value actually changes;
            ' here that builds and shows waypoints and tracks the first time.
            chkTracks.Checked = True
            chkShowViewCube.Checked = True

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Builds the lines of constant longitude and latitude, each draped over the elevation model,
    ''' plus one label per line, into gridLatLonLines and gridLatLonLabels; the ShowHide methods add
    ''' them to the viewport.
    ''' </summary>
    Private Sub DrawGrdLatLon()

        Try

            ' The grid is drawn only when both increments are present in the map.
            If Not gMap.gridGeo.plonIncrementSpecified OrElse Not gMap.gridGeo.platIncrementSpecified Then Exit Sub
            ' Zero or negative increments would stall or reverse the stepping loops, so the method
            ' stops here.
            If gMap.gridGeo.lonIncrement <= 0 OrElse gMap.gridGeo.latIncrement <= 0 Then Exit Sub

            Cursor = Forms.Cursors.WaitCursor

            gridLatLonLines = New List(Of LinesVisual3D)()
            gridLatLonLabels = New List(Of BillboardTextVisual3D)()

            ' Pasos de la malla en grados (incrementos en segundos los convertimos a decimal) 
            Dim lonStepDeg As Double = gMap.gridGeo.lonIncrement / 3600
            ' Increments are stored in arc-seconds; 1800 seconds gives a 0.5 degree step.
            Dim latStepDeg As Double = gMap.gridGeo.latIncrement / 3600

            ' Configurar estilos

            ' Color and width lones and lats
            Dim colorLon As Color = App.RgbToMediaColor(gPreferences.general.gridLon.line.color)
            Dim widthLon As Double = Convert.ToDouble(gPreferences.general.gridLon.line.width)
            Dim colorLat As Color = App.RgbToMediaColor(gPreferences.general.gridLat.line.color)
            Dim widthLat As Double = Convert.ToDouble(gPreferences.general.gridLat.line.width)

            ' Color and fill labels
            Dim bgBrush As Brush = New SolidColorBrush(App.RgbToMediaColor(gPreferences.general.gridLonLatLab.fill.color))
            Dim fgBrush As Brush = New SolidColorBrush(App.RgbToMediaColor(gPreferences.general.gridLonLatLab.text.color))

            ' Freeze brushes (optional, for performance)
            bgBrush.Freeze()
            fgBrush.Freeze()

            ' Calcular la primera y última retícula visible 
            Dim startLon As Double = Math.Floor(mLonMin / lonStepDeg) * lonStepDeg
            ' The start and end are snapped outward to multiples of the step. For a longitude
            ' range of 2.3 to 3.1 with a 0.5 step, lines are tried at 2.0, 2.5, 3.0 and 3.5. The
            ' tiny addition keeps the last multiple inside the For range when repeated additions
            ' of the step land just above it.
            Dim endLon As Double = Math.Ceiling(mLonMax / lonStepDeg) * lonStepDeg + 0.0000000001
            Dim startLat As Double = Math.Floor(mLatMin / latStepDeg) * latStepDeg
            Dim endLat As Double = Math.Ceiling(mLatMax / latStepDeg) * latStepDeg + 0.0000000001

            ' In that example, (3.5 - 2.0) / 0.5 = 3 lines. More than 300 on either axis unchecks
            ' both grid boxes, shows a message and draws nothing.
            If (endLon - startLon) / lonStepDeg > cGridMaxLines Or (endLat - startLat) / latStepDeg > cGridMaxLines Then
                ' The step sizes are now in degrees of latitude and longitude, used to sample each
                ' line at 301 points across the map.
                chkShowGridLatLon.Checked = False
                chkShowGridLatLonLab.Checked = False
                Cursor = Forms.Cursors.Default
                MessageBox.Show(My.Resources.Messages.StepsGridSmall, Me.Text, MessageBoxButton.OK)
                Exit Sub
            End If

            Dim NumCellsX As Integer = cNumCellsXY
            Dim NumCellsY As Integer = cNumCellsXY

            ' Step in coordinates
            Dim stepX As Double = (mLonMax - mLonMin) / NumCellsX
            ' Longitudes at which each latitude line is sampled.
            Dim stepY As Double = (mLatMax - mLatMin) / NumCellsY

            ' --- Líneas de longitud constante (N-S) ---
            For lon As Double = startLon To endLon Step lonStepDeg

                ' Filter point out of bounds
                If lon < mLonMin OrElse lon > mLonMax Then Continue For

                ' Create lon line
                Dim lonLine As New LinesVisual3D() With {
                    .Color = colorLon,
                    .Thickness = widthLon}

                ' prevP holds the last projected sample. Each line walks 301 latitudes from
                ' mLatMax downward, so it follows the terrain instead of running straight.
                Dim prevP As Point3D = New Point3D(0, 0, 0)

                ' Iterar latitud para que la línea siga la superficie 
                For iy As Integer = 0 To NumCellsY

                    ' Calcular latitud real para este punto
                    Dim lat As Double = mLatMax - iy * stepY

                    ' Obtener coordenadas reales usando tu función existente
                    Dim Cart As New GeoCoordRad(Cartography.Functions.DegToRad(lon),
                                                Cartography.Functions.DegToRad(lat), 0)

                    ' Projection coordinate
                    Dim projWpt As CartMeters = Cart.ProjectionForward(gMapDatum, gMap.projectionPreset.projection)
                    ' Set projecction null if the latitude do not go trough map
                    If projWpt Is Nothing Then Continue For
                    ' Get elevation
                    Dim Ele As Short = GetElevation(Cart, gDirDem, gDemManager, gPreferences.demAv.priority, gPreferences.demAv.interpolation)
                    ' A point with no elevation is drawn at height 0 rather than dropped.
                    If Ele = Short.MinValue Then Ele = 0

                    ' Calcular y suavizar en forma de malla
                    Dim x As Double = projWpt.X - mXCenter
                    Dim y As Double = projWpt.Y - mYCenter
                    Dim z As Double = Ele

                    ' Añadir segmento (desde second point)
                    If iy > 0 Then
                        ' LinesVisual3D draws each consecutive pair of points as a separate
                        ' segment, so each step adds the previous and current samples; 301 samples
                        ' give 300 segments and 600 points.
                        lonLine.Points.Add(New Point3D(prevP.X, prevP.Y, prevP.Z))
                        lonLine.Points.Add(New Point3D(x, y, z))
                    End If
                    ' A sample skipped by Continue For never reaches this update, so the next
                    ' segment starts from the last sample that did project.
                    prevP.X = x
                    prevP.Y = y
                    prevP.Z = z
                Next iy

                ' Añadir a la lista
                gridLatLonLines.Add(lonLine)

                ' Create label coordinates
                ' Comprobar si se calculó algún tramo (alguna posición estuvo dentro del map)
                Dim pGeo As New GeoCoordRad(Cartography.Functions.DegToRad(lon),
                                            Cartography.Functions.DegToRad(mLatMax), 0)

                ' Get projection value
                Dim pCart As CartMeters =
                    pGeo.ProjectionForward(gMapDatum, gMap.projectionPreset.projection)

                ' Set projecction null if the longitude > 180
                If pCart Is Nothing Then Continue For

                ' get elevation
                Dim eleP As Short = GetElevation(pGeo, gDirDem, gDemManager, gPreferences.demAv.priority, gPreferences.demAv.interpolation)
                ' The label sits at the line's top end (longitude at mLatMax), at that point's
                ' elevation.
                If eleP = Short.MinValue Then eleP = 0

                Dim strText As String
                ' 0 gives decimal degrees, 1 degrees and decimal minutes, 2 degrees, minutes and
                ' seconds; any other value gives an empty label. The sign is printed separately
                ' because the DMM/DMS parts carry it in Sign.
                Select Case gPreferences.general.gridLonLatCoordFormat
                    Case 0 ' dec
                        strText = lon.ToString + "°"
                    Case 1 ' dmm
                        Dim crd As CoordDMM = DegToDmm(lon, gPreferences.general.viewDecimalMin)
                        strText = If(crd.Sign < 0, "-", "").ToString + crd.Degree.ToString + "° " +
                            crd.Minutes.ToString + "'"
                    Case 2 ' dms
                        Dim crd As CoordDMS = DegToDms(lon, gPreferences.general.viewDecimalSec)
                        strText = If(crd.Sign < 0, "-", "").ToString + crd.Degree.ToString + "° " +
                            crd.Minutes.ToString + "' " + crd.Seconds.ToString + """"
                    Case Else
                        strText = ""
                End Select

                ' Create BillboardTextVisual3D
                Dim billboard As New BillboardTextVisual3D() With
                {
                    .Text = strText,
                    .Foreground = fgBrush,
                    .Background = bgBrush,
                    .Position = New Point3D(pCart.X - mXCenter, pCart.Y - mYCenter, eleP)}

                ' Labels share the two frozen brushes, so one brush object serves every label.
                gridLatLonLabels.Add(billboard)

            Next lon

            ' --- Líneas de latitud constante (constante Y) ---
            For lat As Double = startLat To endLat Step latStepDeg

                ' Filter point out of bounds
                If lat < mLatMin OrElse lat > mLatMax Then Continue For

                ' Create lon line
                Dim latLine As New LinesVisual3D() With {
                    .Color = colorLat,
                    .Thickness = widthLat}

                ' Latitude lines mirror the longitude pass: 301 samples from mLonMin eastward,
                ' with each label at the line's western end.
                Dim prevP As Point3D = New Point3D(0, 0, 0)

                ' Iterate longitude para generar la línea
                For ix As Integer = 0 To NumCellsX

                    ' Calcular longitud real para este punto
                    Dim lon As Double = mLonMin + ix * stepX

                    ' Obtener coordenadas reales usando tu función existente

                    Dim Cart As New GeoCoordRad(Cartography.Functions.DegToRad(lon),
                                                Cartography.Functions.DegToRad(lat), 0)

                    ' Projection coordinate
                    Dim projWpt As CartMeters =
                        Cart.ProjectionForward(gMapDatum, gMap.projectionPreset.projection)

                    ' A point that does not project is skipped, and the line bridges to the next
                    ' one that does.
                    If projWpt Is Nothing Then Continue For

                    ' Get elevation
                    Dim Ele As Short = GetElevation(Cart, gDirDem, gDemManager, gPreferences.demAv.priority, gPreferences.demAv.interpolation)
                    If Ele = Short.MinValue Then Ele = 0

                    ' Calcular y suavizar en forma de malla
                    Dim x As Double = projWpt.X - mXCenter
                    Dim y As Double = projWpt.Y - mYCenter
                    Dim z As Double = Ele

                    ' Añadir el segmento (start Point second point)
                    If ix > 0 Then
                        ' Same pairwise segment layout as the longitude lines.
                        latLine.Points.Add(New Point3D(prevP.X, prevP.Y, prevP.Z))
                        latLine.Points.Add(New Point3D(x, y, z))
                    End If
                    prevP.X = x
                    prevP.Y = y
                    prevP.Z = z
                Next

                ' Añadir a la lista
                gridLatLonLines.Add(latLine)

                ' Create label coordinates
                ' Comprobar si se calculó algún tramo (alguna posición estuvo dentro del map)

                Dim pGeo As New GeoCoordRad(Cartography.Functions.DegToRad(mLonMin),
                                            Cartography.Functions.DegToRad(lat), 0)

                ' Get projection
                Dim pCart = pGeo.ProjectionForward(gMapDatum, gMap.projectionPreset.projection)

                ' Set projecction null if the longitude > 180
                If pCart Is Nothing Then Continue For

                ' Get elevation
                Dim eleP As Short = GetElevation(pGeo, gDirDem, gDemManager, gPreferences.demAv.priority, gPreferences.demAv.interpolation)
                If eleP = Short.MinValue Then eleP = 0

                Dim strText As String
                Select Case gPreferences.general.gridLonLatCoordFormat
                    Case 0 ' dec
                        strText = lat.ToString + "°"
                    Case 1 ' dmm
                        Dim crd As CoordDMM = DegToDmm(lat, gPreferences.general.viewDecimalMin)
                        strText = If(crd.Sign < 0, "-", "").ToString + crd.Degree.ToString + "° " +
                            crd.Minutes.ToString + "'"
                    Case 2 ' dms
                        Dim crd As CoordDMS = DegToDms(lat, gPreferences.general.viewDecimalSec)
                        strText = If(crd.Sign < 0, "-", "").ToString + crd.Degree.ToString + "° " +
                            crd.Minutes.ToString + "' " + crd.Seconds.ToString + """"
                    Case Else
                        strText = ""
                End Select

                ' Create BillboardTextVisual3D
                Dim billboard As New BillboardTextVisual3D() With
                {
                    .Text = strText,
                    .Foreground = fgBrush,
                    .Background = bgBrush,
                    .Position = New Point3D(pCart.X - mXCenter, pCart.Y - mYCenter, eleP)}

                ' After both passes, each line kept here has a matching label, unless its label
                ' point failed to project.
                gridLatLonLabels.Add(billboard)

            Next lat

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            ' Restores the normal cursor after any path through the Try, including the early
            ' exits.
            Cursor = Forms.Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Builds the easting and northing grid in projected meters; positions need no forward
    ''' projection, and each point is inverse-projected only to look up its elevation.
    ''' </summary>
    Private Sub DrawGrdMetric()

        Try

            ' Returns at once when both metric lists already exist, so the grid is built only
            ' once.
            If gridMetricLines IsNot Nothing And gridMetricLabels IsNot Nothing Then Exit Sub

            If Not gMap.gridMet.peastIncrementSpecified OrElse Not gMap.gridMet.pnorthIncrementSpecified Then Exit Sub
            ' Zero or negative increments would stall the loops below, so nothing is drawn.
            If gMap.gridMet.eastIncrement <= 0 OrElse gMap.gridMet.northIncrement <= 0 Then Exit Sub

            Cursor = Forms.Cursors.WaitCursor

            gridMetricLines = New List(Of LinesVisual3D)()
            gridMetricLabels = New List(Of BillboardTextVisual3D)()

            ' Configurar estilos

            ' Color and width lones and lats
            Dim colorLon As Color = App.RgbToMediaColor(gPreferences.general.gridEast.line.color)
            Dim widthLon As Double = Convert.ToDouble(gPreferences.general.gridEast.line.width)
            Dim colorLat As Color = App.RgbToMediaColor(gPreferences.general.gridNorth.line.color)
            Dim widthLat As Double = Convert.ToDouble(gPreferences.general.gridNorth.line.width)

            ' Color and fill labels
            Dim bgBrush As Brush = New SolidColorBrush(App.RgbToMediaColor(gPreferences.general.gridLonLatLab.fill.color))
            Dim fgBrush As Brush = New SolidColorBrush(App.RgbToMediaColor(gPreferences.general.gridLonLatLab.text.color))

            ' Freeze brushes (optional, for performance)
            bgBrush.Freeze()
            fgBrush.Freeze()

            ' Geo limits of the map
            Dim xStart As Double = Math.Min(mCartMetersTL.X, Math.Min(mCartMetersTR.X,
                    Math.Min(mCartMetersBL.X, mCartMetersBR.X)))
            ' The grid covers the axis-aligned box around the four corner points; for X values
            ' 500, 9800, 300 and 9600, it runs from 300 to 9800.
            Dim xEnd As Double = Math.Max(mCartMetersTL.X, Math.Max(mCartMetersTR.X,
                    Math.Max(mCartMetersBL.X, mCartMetersBR.X)))
            Dim yStart As Double = Math.Min(mCartMetersTL.Y, Math.Min(mCartMetersTR.Y,
                    Math.Min(mCartMetersBL.Y, mCartMetersBR.Y)))
            Dim yEnd As Double = Math.Max(mCartMetersTL.Y, Math.Max(mCartMetersTR.Y,
                    Math.Max(mCartMetersBL.Y, mCartMetersBR.Y)))

            ' Lines step
            Dim eastStep As Double = gMap.gridMet.eastIncrement
            ' With a 1000 m step, that box gives startEast 0 and EndEast 10000, plus the tiny
            ' margin that keeps the last value in the For loop.
            Dim startEast As Double = Math.Floor(xStart / gMap.gridMet.eastIncrement) * gMap.gridMet.eastIncrement
            Dim EndEast As Double = Math.Ceiling(xEnd / gMap.gridMet.eastIncrement) * gMap.gridMet.eastIncrement + 0.0000000001
            Dim northStep As Double = gMap.gridMet.northIncrement
            Dim startNorth As Double = Math.Floor(yStart / gMap.gridMet.northIncrement) * gMap.gridMet.northIncrement
            Dim EndNorth As Double = Math.Ceiling(yEnd / gMap.gridMet.northIncrement) * gMap.gridMet.northIncrement + 0.0000000001

            ' Same 300-line limit as the lat/lon grid: 10 lines in the example pass, while a
            ' too-dense grid unchecks both metric boxes and stops.
            If (EndEast - startEast) / eastStep > cGridMaxLines Or (EndNorth - startNorth) / northStep > cGridMaxLines Then
                chkShowGridMetric.Checked = False
                chkShowGridMetricLab.Checked = False
                Cursor = Forms.Cursors.Default
                MessageBox.Show(My.Resources.Messages.StepsGridSmall, Me.Text, MessageBoxButton.OK)
                Exit Sub
            End If

            Dim NumCellsX As Integer = cNumCellsXY
            Dim NumCellsY As Integer = cNumCellsXY

            ' Step in coordinates
            Dim stepX As Double = (xEnd - xStart) / NumCellsX
            ' Each grid line is sampled 301 times across the full box.
            Dim stepY As Double = (yEnd - yStart) / NumCellsY

            ' Lón constante (N-S)
            For pEast As Double = startEast To EndEast Step eastStep

                ' Filter point out of bounds
                If pEast < xStart OrElse pEast > xEnd Then Continue For

                ' Create lon line
                Dim lonLine As New LinesVisual3D() With {
                    .Color = colorLon,
                    .Thickness = widthLon}

                ' Each easting line runs from the top (yEnd) down in 301 steps, carrying the
                ' previous sample for pairwise segments.
                Dim prevP As Point3D = New Point3D(0, 0, 0)

                ' eleP and pGeo are reused for every sample and then for the line's label.
                Dim eleP As Short = 0
                Dim pGeo As GeoCoordRad

                ' Iterar latitud para que la línea siga la superficie 
                For iy As Integer = 0 To NumCellsY

                    ' Calcular latitud real para este punto
                    Dim pNorth As Double = yEnd - iy * stepY

                    ' Geo point
                    pGeo = New CartMeters(pEast, pNorth, 0).ProjectionInverse(gMapDatum, gMap.projectionPreset.projection)

                    ' Projection coordinate
                    Dim projWpt As New CartMeters(pEast, pNorth, 0)

                    ' Get elevation
                    eleP = GetElevation(pGeo, gDirDem, gDemManager, gPreferences.demAv.priority, gPreferences.demAv.interpolation)
                    ' Unknown elevation is drawn at 0.
                    If eleP = Short.MinValue Then eleP = 0

                    ' Calcular y suavizar en forma de malla
                    Dim x As Double = projWpt.X - mXCenter
                    ' The sample is already in projected meters, so only the center shift is
                    ' applied.
                    Dim y As Double = projWpt.Y - mYCenter
                    Dim z As Double = eleP

                    ' Añadir segmento (desde second point)
                    If iy > 0 Then
                        ' Segments are added as (previous, current) pairs, starting with the
                        ' second sample.
                        lonLine.Points.Add(New Point3D(prevP.X, prevP.Y, prevP.Z))
                        lonLine.Points.Add(New Point3D(x, y, z))
                    End If
                    prevP.X = x
                    prevP.Y = y
                    prevP.Z = z
                Next iy

                ' Añadir a la lista
                gridMetricLines.Add(lonLine)

                ' Create label coordinates
                ' Comprobar si se calculó algún tramo (alguna posición estuvo dentro del map)

                ' Inverse projection
                pGeo = New CartMeters(pEast, yEnd, 0).ProjectionInverse(gMapDatum, gMap.projectionPreset.projection)
                ' Projection
                Dim pCart As New CartMeters(pEast, yEnd, 0)

                ' Set projecction null if the longitude > 180
                If pCart Is Nothing Then Continue For

                eleP = GetElevation(pGeo, gDirDem, gDemManager, gPreferences.demAv.priority, gPreferences.demAv.interpolation)
                If eleP = Short.MinValue Then eleP = 0

                ' The label shows the easting with thousands grouping and no decimals, e.g.
                ' 4512000 as 4,512,000.
                Dim strText As String = Format(pEast, "###,###,###,###")

                ' Create BillboardTextVisual3D
                Dim billboard As New BillboardTextVisual3D() With
                {
                    .Text = strText,
                    .Foreground = fgBrush,
                    .Background = bgBrush,
                    .Position = New Point3D(pCart.X - mXCenter, pCart.Y - mYCenter, eleP)}

                ' Labels sit at the top end of each easting line.
                gridMetricLabels.Add(billboard)

            Next pEast

            ' --- Líneas de latitud constante (constante Y) ---
            For pNorth As Double = startNorth To EndNorth Step northStep

                ' Filter point out of bounds
                If pNorth < yStart OrElse pNorth > yEnd Then Continue For

                ' Create lon line
                Dim latLine As New LinesVisual3D() With {
                    .Color = colorLat,
                    .Thickness = widthLat}

                ' Northing lines mirror the easting pass, running west to east from xStart, with
                ' labels at the western end.
                Dim prevP As Point3D = New Point3D(0, 0, 0)

                Dim pGeo As GeoCoordRad
                Dim projWpt As CartMeters
                Dim eleP As Short = 0

                ' Iterate longitude para generar la línea
                For ix As Integer = 0 To NumCellsX

                    ' Calcular longitud real para este punto
                    Dim pEast As Double = xStart + ix * stepX

                    ' Geographic coordinates
                    pGeo = New CartMeters(pEast, pNorth, 0).ProjectionInverse(gMapDatum, gMap.projectionPreset.projection)

                    ' As for eastings, the sample point is the grid position itself.
                    projWpt = New CartMeters(pEast, pNorth, 0)

                    ' Get elevation
                    eleP = GetElevation(pGeo, gDirDem, gDemManager, gPreferences.demAv.priority, gPreferences.demAv.interpolation)
                    If eleP = Short.MinValue Then eleP = 0

                    ' Calcular y suavizar en forma de malla
                    Dim x As Double = projWpt.X - mXCenter
                    Dim y As Double = projWpt.Y - mYCenter
                    Dim z As Double = eleP

                    ' Añadir el segmento (start Point second point)
                    If ix > 0 Then
                        ' Same pairwise segment layout as the easting lines.
                        latLine.Points.Add(New Point3D(prevP.X, prevP.Y, prevP.Z))
                        latLine.Points.Add(New Point3D(x, y, z))
                    End If
                    prevP.X = x
                    prevP.Y = y
                    prevP.Z = z
                Next

                ' Añadir a la lista
                gridMetricLines.Add(latLine)

                ' Create label coordinates
                ' Comprobar si se calculó algún tramo (alguna posición estuvo dentro del map)

                Dim pGeo1 As GeoCoordRad = New CartMeters(xStart, pNorth, 0).ProjectionInverse(gMapDatum, gMap.projectionPreset.projection)
                Dim pCart1 As CartMeters = New CartMeters(xStart, pNorth, 0)

                ' Set projecction null if the longitude > 180
                If pCart1 Is Nothing Then Continue For

                ' Get elevation
                Dim eleP1 As Short = GetElevation(pGeo1, gDirDem, gDemManager, gPreferences.demAv.priority, gPreferences.demAv.interpolation)
                If eleP1 = Short.MinValue Then eleP1 = 0

                ' Same grouping format as the easting labels.
                Dim strText As String = Format(pNorth, "###,###,###,###")

                ' Create BillboardTextVisual3D
                Dim billboard As New BillboardTextVisual3D() With {
                    .Text = strText,
                    .Foreground = fgBrush,
                    .Background = bgBrush,
                    .Position = New Point3D(pCart1.X - mXCenter, pCart1.Y - mYCenter, eleP1)}

                ' After this loop, the metric lists are complete and are never rebuilt.
                gridMetricLabels.Add(billboard)

            Next pNorth

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            Cursor = Forms.Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Builds one billboard per visible waypoint inside the map bounds, with its icon image, size
    ''' and position; ShowHideWaypoints adds them to the viewport.
    ''' </summary>
    Private Sub DrawWpt()

        Try

            ' Clear flag
            mFrmShowProgressStop.CancelRequested = False
            mFrmShowProgressStop.UpdateProgress(0, "")
            mFrmShowProgressStop.Visible = True

            ' counts gpx waypoints
            Dim numWatpoints As Integer = 0
            ' The first pass only counts waypoints so that progress can be shown as a percentage.
            For igpx As Integer = 0 To gGpxs.Count - 1
                For iwpt As Integer = 0 To gGpxs(igpx).wptCollection.Count - 1
                    numWatpoints += 1
                Next
            Next

            ' List of waypoint
            wptIcons = New List(Of WptBillboardVisual3D)()

            Dim ptsCounter As Integer = 0
            For igpx As Integer = 0 To gGpxs.Count - 1
                For iwpt As Integer = 0 To gGpxs(igpx).wptCollection.Count - 1

                    ' progress
                    ptsCounter += 1
                    ' Exit For leaves only the inner loop, but the flag stays set, so each
                    ' remaining file's loop also exits at its first waypoint.
                    If mFrmShowProgressStop.CancelRequested Then Exit For ' stop process
                    Dim progress As Integer = 100
                    ' Progress is the fraction processed, e.g. 25 of 200 gives 13 after rounding,
                    ' and the last waypoint is forced to 100.
                    If ptsCounter <> numWatpoints Then
                        progress = CInt(ptsCounter / numWatpoints * 100)
                    End If
                    mFrmShowProgressStop.UpdateProgress(progress, My.Resources.Messages.AddWaypoints.Replace("{0}", progress.ToString))

                    'Get waypoint
                    Dim wpt As wptType = gGpxs(igpx).wptCollection(iwpt)

                    ' Point not visible
                    If wpt.extensions.wptoptions.pshapevisSpecified AndAlso
                        wpt.extensions.wptoptions.shapevis = False Then
                        ' A waypoint is skipped only when its visibility flag is both specified
                        ' and False.
                        Continue For
                    End If

                    ' Crear un GeoCoordRad y un CartMeters sin hacer cálculos redundantes
                    Dim Cart As New GeoCoordRad(Cartography.Functions.DegToRad(Convert.ToDouble(wpt.lon)),
                                                Cartography.Functions.DegToRad(Convert.ToDouble(wpt.lat)), 0)
                    ' The GPX coordinates are converted into the map datum before the bounds test
                    ' and the projection, so both use the map's frame.
                    Dim wptOriginal As GeoCoordRad = ConvDatum(Cart, gGpxDatum, gMapDatum)

                    ' Projection
                    If RadToDeg(wptOriginal.Longitude) < mLonMin OrElse RadToDeg(wptOriginal.Longitude) > mLonMax _
                        OrElse RadToDeg(wptOriginal.Latitude) < mLatMin OrElse RadToDeg(wptOriginal.Latitude) > mLatMax Then
                        ' Waypoints outside the map's degree bounds are not drawn.
                        Continue For
                    End If

                    ' Projection then substract center
                    Dim projWpt As CartMeters = wptOriginal.ProjectionForward(gMapDatum, gMap.projectionPreset.projection)
                    ' A waypoint that cannot be projected is also skipped.
                    If projWpt Is Nothing Then Continue For

                    ' Altitude from the elevation model
                    Dim Ele As Short = GetElevation(Cart, gDirDem, gDemManager,
                        gPreferences.demAv.priority,
                        gPreferences.demAv.interpolation)
                    ' Missing elevation puts the icon at height 0; ApplyZExaggeration later lifts
                    ' it by the icon offset.
                    If Ele = Short.MinValue Then Ele = 0

                    ' Get coordinates
                    Dim x As Double = projWpt.X - mXCenter
                    Dim y As Double = projWpt.Y - mYCenter
                    Dim z As Double = Ele

                    ' The preferences icon is used unless the waypoint names its own; the path
                    ' must be absolute for the Uri below.
                    Dim strIconPath As String = gPreferences.waypoint.posBitmap
                    ' Icon Path
                    If wpt.extensions.wptoptions.posBitmap IsNot Nothing AndAlso _
                        wpt.extensions.wptoptions.posBitmap <> "" Then
                        strIconPath = wpt.extensions.wptoptions.posBitmap
                    End If

                    ' Carga la imagen usando WPF
                    Dim iconImage = New BitmapImage(New Uri(strIconPath, UriKind.Absolute))

                    ' Crear brocha y aplicar la imagen como material
                    Dim iconBrush = New ImageBrush(iconImage)

                    ' scaleFactor en unidades del mundo (metros/unidad)
                    Dim w = CDbl(iconImage.PixelWidth) * cScaleFactorSize
                    ' The image's pixel size sets the billboard size in meters through the scale
                    ' factor.
                    Dim h = CDbl(iconImage.PixelHeight) * cScaleFactorSize

                    ' Create billboard
                    Dim iconPos As New Point3D(x, y, z)

                    ' The waypoint object is stored on the billboard for the click tooltip.
                    Dim billBoard = New WptBillboardVisual3D() With
                    {
                        .Position = iconPos,
                        .Width = w,
                        .Height = h,
                        .Material = New DiffuseMaterial(iconBrush),
                        .Wpt = wpt
                        }

                    ' After cancellation, the list keeps the icons built so far, and
                    ' ShowHideWaypoints shows exactly those.
                    wptIcons.Add(billBoard)

                Next
            Next

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            ' 100%
            mFrmShowProgressStop.Visible = False
        End Try

    End Sub

    ''' <summary>
    ''' Builds one line visual per track segment that has at least one point inside the map, in the
    ''' track's colour and width; ShowHideTracks adds them to the viewport.
    ''' </summary>
    Private Sub DrawTrk()

        Try

            ' Clear flag
            mFrmShowProgressStop.CancelRequested = False
            mFrmShowProgressStop.UpdateProgress(0, "")
            mFrmShowProgressStop.Visible = True

            ' NumTrkSeg counts tracks, matching counterTrkSeg, which advances once per track
            ' below, so progress moves per track.
            Dim NumTrkSeg As Integer = 0
            Dim x, y, z As Double
            For igpx As Integer = 0 To gGpxs.Count - 1
                For itrk As Integer = 0 To gGpxs(igpx).trkCollection.Count - 1
                    NumTrkSeg += 1
                Next
            Next

            ' A fresh list on each build; ShowHideTracks calls this only while trkLines is
            ' Nothing.
            trkLines = New List(Of TrkLinesVisual3D)()

            Dim counterTrkSeg As Integer = 0
            ' Para cada track
            For igpx As Integer = 0 To gGpxs.Count - 1
                For itrk As Integer = 0 To gGpxs(igpx).trkCollection.Count - 1

                    ' progress
                    counterTrkSeg += 1
                    ' As in DrawWpt, the inner Exit For plus the persistent flag stop the
                    ' remaining files at their first track.
                    If mFrmShowProgressStop.CancelRequested Then Exit For ' stop process
                    Dim progress As Integer = 100
                    If counterTrkSeg <> NumTrkSeg Then
                        progress = CInt(counterTrkSeg / NumTrkSeg * 100)
                    End If
                    mFrmShowProgressStop.UpdateProgress(progress, My.Resources.Messages.AddTracks.Replace("{0}", progress.ToString))

                    ' Hidden tracks are skipped; a track is drawn unless its visibility flag is
                    ' specified and False.
                    Dim trk As trkType = gGpxs(igpx).trkCollection(itrk)
                    'Draw trk line
                    If trk.extensions.trkoptions.pshapevisSpecified = False OrElse
                        trk.extensions.trkoptions.shapevis <> False Then

                        ' Set track segments
                        For iseg As Integer = 0 To gGpxs(igpx).trkCollection(itrk).trksegCollection.Count - 1

                            ' Set seg reference
                            Dim trkseg As trksegType = gGpxs(igpx).trkCollection(itrk).trksegCollection(iseg)

                            ' Check if the segment is in the map
                            Dim segInMap As Boolean = False
                            ' Create list of point3d
                            Dim trkPts As New List(Of Point3D)

                            ' Set a point in every trkpt of the segment
                            For ipt As Integer = 0 To gGpxs(igpx).trkCollection(itrk).trksegCollection(iseg).trkptCollection.Count - 1
                                ' Set point reference
                                Dim wpt As wptType = gGpxs(igpx).trkCollection(itrk).trksegCollection(iseg).trkptCollection(ipt)
                                ' Hidden track points are dropped, and the line joins the visible
                                ' points on either side of them.
                                If wpt.extensions.wptoptions.pshapevisSpecified AndAlso
                                    wpt.extensions.wptoptions.shapevis = False Then
                                    Continue For
                                End If

                                ' Crear un GeoCoordRad y un CartMeters sin hacer cálculos redundantes

                                Dim Cart As New GeoCoordRad(Cartography.Functions.DegToRad(Convert.ToDouble(wpt.lon)),
                                                            Cartography.Functions.DegToRad(Convert.ToDouble(wpt.lat)), 0)

                                ' Map datum coordinates are used both for the inside-map test and
                                ' for the projection.
                                Dim wptOriginal As GeoCoordRad = ConvDatum(Cart, gGpxDatum, gMapDatum)

                                ' Point is inside the map
                                If RadToDeg(wptOriginal.Longitude) >= mLonMin AndAlso RadToDeg(wptOriginal.Longitude) <= mLonMax AndAlso
                                    RadToDeg(wptOriginal.Latitude) >= mLatMin AndAlso RadToDeg(wptOriginal.Latitude) <= mLatMax Then
                                    ' A single point inside the bounds marks the whole segment as
                                    ' drawable. Points outside are still kept when they project,
                                    ' so a line can run past the map's edge.
                                    segInMap = True
                                End If

                                Dim projWpt As CartMeters = wptOriginal.ProjectionForward(gMapDatum, gMap.projectionPreset.projection)

                                ' Set projecction null if the longitude > 180
                                If projWpt Is Nothing Then Continue For
                                ' Se obtiene en Metros

                                ' Get elevation
                                Dim Ele As Short = GetElevation(Cart, gDirDem, gDemManager,
                                    gPreferences.demAv.priority,
                                    gPreferences.demAv.interpolation)
                                ' Unknown heights become 0 so the point is still drawn.
                                If Ele = Short.MinValue Then Ele = 0

                                ' Obtener coordenadas relativas al centro del mapa
                                x = projWpt.X - mXCenter
                                y = projWpt.Y - mYCenter
                                z = Ele

                                ' Points are gathered first, so the segment can be dropped as a
                                ' whole if none of them fell inside the map.
                                trkPts.Add(New Point3D(x, y, z))

                            Next ' For ipt As Integer = 0 To gGpxs(igpx).trkCollection(itrk).trksegCollection(iseg).trkptCollection.Count - 1

                            ' Si el segmento no está en el mapa, no se dibuja
                            If Not segInMap Then
                                ' A segment with no point inside the map produces no visual.
                                Continue For ' para este tramo
                            End If

                            ' Create line on lines list
                            ' catch trk pen
                            Dim colorTrk As Color
                            ' Preference colour by default, replaced by the track's own colour
                            ' only when it has exactly three elements.
                            colorTrk = App.RgbToMediaColor(gPreferences.track.line.color)
                            ' Color extension
                            If trk.extensions.line.color IsNot Nothing Then
                                If trk.extensions.line.color.Length = 3 Then
                                    colorTrk = App.RgbToMediaColor(trk.extensions.line.color)
                                End If
                            End If

                            ' catch trk pen
                            Dim widthTrk As Double = Convert.ToDouble(gPreferences.track.line.width)
                            ' Width extension
                            If trk.extensions.line.width > 0 Then
                                ' A positive width in the track extension overrides the preference
                                ' width.
                                widthTrk = Convert.ToDouble(trk.extensions.line.width)
                            End If

                            ' Create line 
                            Dim routeLine As New TrkLinesVisual3D() With {
                                .Color = colorTrk,
                                .Thickness = widthTrk,
                                .Trk = trk,
                                .Seg = trkseg}

                            ' Fill line
                            Dim prevX As Double = 0
                            ' The previous point starts at the origin but is only used from the
                            ' second point on.
                            Dim prevY As Double = 0
                            Dim prevZ As Double = 0
                            For ipt As Integer = 0 To trkPts.Count - 1
                                Dim pt As Point3D = trkPts(ipt)
                                Dim curX As Double = pt.X
                                Dim curY As Double = pt.Y
                                Dim curZ As Double = pt.Z
                                ' Same (previous, current) segment pairs as the grid lines: n
                                ' points give n - 1 segments.
                                If ipt > 0 Then
                                    ' Draw line
                                    routeLine.Points.Add(New Point3D(prevX, prevY, prevZ))
                                    routeLine.Points.Add(New Point3D(curX, curY, curZ))
                                End If
                                prevX = curX
                                prevY = curY
                                prevZ = curZ
                            Next

                            ' Add line to collection
                            trkLines.Add(routeLine)

                        Next iseg

                    End If

                Next itrk
            Next igpx

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            ' 100%
            mFrmShowProgressStop.Visible = False
        End Try

    End Sub

    ''' <summary>
    ''' Fits the whole scene in view; the argument 0 makes the change happen without animation.
    ''' </summary>
    Private Sub btnZoomExtents_Click(sender As Object, e As EventArgs) Handles btnZoomExtents.Click

        Try
            viewport.ZoomExtents(0)
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub btnZoomIn_Click(sender As Object, e As EventArgs) Handles btnZoomIn.Click

        Try
            ' Starts a smooth zoom toward 85 % of the current distance to the look-at point.
            ZoomCamera(0.85) ' acerca 15%
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub btnZoomOut_Click(sender As Object, e As EventArgs) Handles btnZoomOut.Click

        Try
            ' Starts a smooth zoom out to 115 % of the current distance.
            ZoomCamera(1.15) ' aleja 15%
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Sets up the animation state and starts the shared timer; ZoomTick then applies the zoom in
    ''' small multiplicative steps.
    ''' </summary>
    Private Sub ZoomCamera(targetFactor As Double)

        Try
            zoomTargetFactor = targetFactor
            ' The animation restarts from 1.0, so a new click during an animation zooms relative
            ' to the camera as it is at that moment.
            zoomCurrentFactor = 1.0
            ' cada tick multiplicamos por ~3 %
            zoomStep = If(targetFactor < 1, 0.97, 1.03)

            ' The timer and its Tick handler are created once and reused, so repeated clicks never
            ' attach the handler twice.
            If zoomTimer Is Nothing Then
                zoomTimer = New DispatcherTimer()
                ' 0.97 per tick reaches 0.85 on the sixth tick (0.97^5 is about 0.859, 0.97^6
                ' about 0.833, clamped to 0.85), and 1.03 reaches 1.15 on the fifth tick; at 16 ms
                ' per tick, that takes about 0.1 s.
                zoomTimer.Interval = TimeSpan.FromMilliseconds(16) ' ~60 fps
                AddHandler zoomTimer.Tick, AddressOf ZoomTick
            End If

            zoomTimer.Start()

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Moves the camera along its look direction by the change in factor since the last tick,
    ''' keeping the look-at point fixed.
    ''' </summary>
    Private Sub ZoomTick(sender As Object, e As EventArgs)

        Try

            Dim prevFactor As Double = zoomCurrentFactor
            ' prevFactor is kept so the camera can be scaled by the ratio of the two factors.
            zoomCurrentFactor *= zoomStep

            ' ¿Hemos llegado al objetivo?
            If (zoomStep < 1 AndAlso zoomCurrentFactor <= zoomTargetFactor) OrElse
           (zoomStep > 1 AndAlso zoomCurrentFactor >= zoomTargetFactor) Then
                ' The last step is clamped to the exact target and the timer stops.
                zoomCurrentFactor = zoomTargetFactor
                zoomTimer.Stop()
            End If

            ' Actualizar cámara
            Dim cam As PerspectiveCamera = viewport.Camera
            ' The look-at point is position plus look direction; the length of the look direction
            ' is the distance to it.
            Dim pivot = cam.Position + cam.LookDirection
            ' Scaling by current/prev each tick makes the product of all the ratios equal the
            ' final factor, e.g. 0.97 on the first tick, and the cumulative total is exactly 0.85
            ' after the clamp.
            Dim newDir = cam.LookDirection * (zoomCurrentFactor / prevFactor)
            cam.Position = pivot - newDir
            cam.LookDirection = newDir

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Turns the view to face north (+Y) while keeping the camera's downward tilt component and its
    ''' look-at point.
    ''' </summary>
    Private Sub btnOrientNorth_Click(sender As Object, e As EventArgs) Handles btnOrientNorth.Click

        Try

            ' Mantener la posición actual del pivote y la distancia al pivote
            Dim cam As PerspectiveCamera = viewport.Camera
            Dim pivot = cam.Position + cam.LookDirection
            Dim distance = cam.LookDirection.Length

            ' Tomar la dirección actual de mirada
            Dim forward = cam.LookDirection
            ' Normalizing first makes forward.Z the tilt component of a unit vector, independent
            ' of the zoom distance.
            forward.Normalize()

            ' Preservar la componente vertical (inclinación)
            Dim verticalComponent = forward.Z

            ' Crear nueva dirección con el mismo ángulo vertical pero apuntando al norte
            Dim newLookDir As New Vector3D(0, 1, verticalComponent)

            ' Si la dirección vertical es muy cercana a vertical, ajustar ligeramente
            If newLookDir.Length < 0.0001 Then
                newLookDir = New Vector3D(0, 1, 0)
            End If

            ' For forward (0.6, 0, -0.8), the new direction (0, 1, -0.8) normalizes to about (0,
            ' 0.781, -0.625).
            newLookDir.Normalize()

            ' Aplicar la nueva dirección de mirada manteniendo el pivote
            SetCameraDirection(newLookDir, New Vector3D(0, 0, 1))

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Looking straight down along -Z, the up vector cannot be +Z, which is parallel to the view,
    ''' so north (+Y) is used as screen up.
    ''' </summary>
    Private Sub btnViewTop_Click(sender As Object, e As EventArgs) Handles btnViewTop.Click

        Try
            SetCameraDirection(New Vector3D(0, 0, -1), New Vector3D(0, 1, 0)) ' mirar hacia abajo
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub btnViewFront_Click(sender As Object, e As EventArgs) Handles btnViewFront.Click

        Try
            SetCameraDirection(New Vector3D(0, 1, 0), New Vector3D(0, 0, 1)) ' mirar desde Norte (Y+)
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub btnViewBack_Click(sender As Object, e As EventArgs) Handles btnViewBack.Click

        Try
            SetCameraDirection(New Vector3D(0, -1, 0), New Vector3D(0, 0, 1)) ' mirar desde Sur (Y-)
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub btnViewRight_Click(sender As Object, e As EventArgs) Handles btnViewRight.Click

        Try
            SetCameraDirection(New Vector3D(1, 0, 0), New Vector3D(0, 0, 1)) ' mirar desde Este (X+)
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub btnViewLeft_Click(sender As Object, e As EventArgs) Handles btnViewLeft.Click

        Try
            SetCameraDirection(New Vector3D(-1, 0, 0), New Vector3D(0, 0, 1)) ' mirar desde Oeste (X-)
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Places the camera on the opposite side of the current look-at point along dir, at the same
    ''' distance, with the given up vector.
    ''' </summary>
    Private Sub SetCameraDirection(dir As Vector3D, up As Vector3D)

        Try

            Dim cam As PerspectiveCamera = viewport.Camera
            Dim pivot = cam.Position + cam.LookDirection
            Dim distance = cam.LookDirection.Length

            ' Normalizing both vectors lets callers pass any length; only the direction counts.
            dir.Normalize()
            up.Normalize()

            ' Nueva dirección y posición manteniendo distancia
            cam.Position = pivot - dir * distance ' cámara se retrasa
            ' With the look-at point at (100, 200, 0), distance 1000 and dir (0, 0, -1), the
            ' camera moves to (100, 200, 1000) and looks along (0, 0, -1000).
            cam.LookDirection = dir * distance     ' mirada mantiene magnitud
            cam.UpDirection = up

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' The slider value is used directly as the camera's field of view in degrees.
    ''' </summary>
    Private Sub trbFOV_Scroll(sender As Object, e As EventArgs) Handles trbFOV.Scroll

        Try
            ' Cámara FOV
            Dim cam As PerspectiveCamera = viewport.Camera
            cam.FieldOfView = trbFOV.Value
            Me.lblFOV.Text = My.Resources.Messages.FieldOfView + ": " + trbFOV.Value.ToString("0") + "°"
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' A right click on a slider restores its default, and the handler is called by hand because
    ''' setting Value raises no Scroll event.
    ''' </summary>
    Private Sub trbFOV_MouseUp(sender As Object, e As Forms.MouseEventArgs) Handles trbFOV.MouseUp

        Try
            If e.Button = MouseButtons.Right Then
                ' Set default value
                trbFOV.Value = cDefaultFOV
                trbFOV_Scroll(trbFOV, New EventArgs())
            End If
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' VB's / is floating-point division, so 50 gives opacity 0.5 rather than 0.
    ''' </summary>
    Private Sub trbMapOpacity_Scroll(sender As Object, e As EventArgs) Handles trbMapOpacity.Scroll

        Try

            ' Map opacity
            mapBrush.Opacity = trbMapOpacity.Value / 100
            Me.lblMapOpacity.Text = My.Resources.Messages.MapOpacity + ": " + (trbMapOpacity.Value / 100).ToString("0.0")

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub trbMapOpacity_MouseUp(sender As Object, e As Forms.MouseEventArgs) Handles trbMapOpacity.MouseUp

        Try
            If e.Button = MouseButtons.Right Then
                ' Set default value
                trbMapOpacity.Value = cDefaultMapOpacity
                trbMapOpacity_Scroll(trbMapOpacity, New EventArgs())
            End If
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' An exception here is discarded and the form keeps running.
    ''' </summary>
    Private Sub trbZExaggeration_Scroll(sender As Object, e As EventArgs) Handles trbZExaggeration.Scroll

        Try
            ApplyZExaggeration()
            Me.lblZExaggeration.Text = My.Resources.Messages.ZExaggeration + ": " + (trbZExaggeration.Value / 100).ToString("0.0")
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Rescales terrain heights and gives every built overlay the transform for the current
    ''' exaggeration; it is called from the slider and after each overlay build, so new overlays
    ''' match the terrain.
    ''' </summary>
    Private Sub ApplyZExaggeration()

        Try

            ' Does nothing before the terrain exists, e.g. if the slider moves during loading.
            If terrainMesh Is Nothing OrElse basePositions Is Nothing Then Return

            ' A slider value of 150 gives factor 1.5.
            Dim exagFactor As Double = trbZExaggeration.Value / 100.0

            ' Modificar los puntos de la malla aplicando exageración vertical
            For i As Integer = 0 To basePositions.Count - 1
                ' Each vertex is recomputed from its saved original, so moving 150 -> 200 -> 150
                ' returns exactly to the 150 heights.
                Dim p = basePositions(i)
                terrainMesh.Positions(i) = New Point3D(p.X, p.Y, p.Z * exagFactor)
            Next

            ' Transformar objetos con Y (Alto)
            Dim objectTransformGridLatLon As New Transform3DGroup()
            ' Transform3DGroup applies its children in order, so Z is scaled first and the lift is
            ' added afterwards: a grid point at 1000 m with factor 2 ends at 2000 + 20 = 2020.
            objectTransformGridLatLon.Children.Add(New ScaleTransform3D(1.0, 1.0, exagFactor))
            objectTransformGridLatLon.Children.Add(New TranslateTransform3D(0, 0, cZOffsetGrid)) ' altura para objects de LatLon lines

            ' Transformar objetos con Y (Alto)
            Dim objectTransformGridLatLonLab As New Transform3DGroup()
            objectTransformGridLatLonLab.Children.Add(New ScaleTransform3D(1.0, 1.0, exagFactor))
            objectTransformGridLatLonLab.Children.Add(New TranslateTransform3D(0, 0, cZOffsetLabel)) ' altura para objects de LatLon Labels

            ' Transformar objetos con Y (Alto)
            Dim objectTransformWaypoint As New Transform3DGroup()
            objectTransformWaypoint.Children.Add(New ScaleTransform3D(1.0, 1.0, exagFactor))
            objectTransformWaypoint.Children.Add(New TranslateTransform3D(0, 0, cZOffsetIcon)) ' altura para objects de waypoints

            ' Transform Grid Lat Lon
            If gridLatLonLines IsNot Nothing Then
                For Each pt In gridLatLonLines
                    ' One transform instance is shared by every object of a kind, so a single
                    ' assignment per object covers it.
                    pt.Transform = objectTransformGridLatLon
                Next
            End If
            If gridMetricLines IsNot Nothing Then
                For Each pt In gridMetricLines
                    pt.Transform = objectTransformGridLatLon
                Next
            End If

            ' Transform Grid Lat Lon Labels
            If gridLatLonLabels IsNot Nothing Then
                For Each pt In gridLatLonLabels
                    pt.Transform = objectTransformGridLatLonLab
                Next
            End If
            If gridMetricLabels IsNot Nothing Then
                For Each pt In gridMetricLabels
                    pt.Transform = objectTransformGridLatLonLab
                Next
            End If

            ' Transform waypoints
            If wptIcons IsNot Nothing Then
                For Each pt In wptIcons
                    pt.Transform = objectTransformWaypoint
                Next
            End If

            ' Transform tracks
            If trkLines IsNot Nothing Then
                For Each pt In trkLines
                    ' Tracks use the grid-line transform, so they sit 20 m above the scaled
                    ' terrain like the grid lines.
                    pt.Transform = objectTransformGridLatLon
                Next
            End If

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Right-click reset to factor 1.0.
    ''' </summary>
    Private Sub trbZExaggeration_MouseUp(sender As Object, e As Forms.MouseEventArgs) Handles trbZExaggeration.MouseUp

        Try
            If e.Button = MouseButtons.Right Then
                ' Set default value
                trbZExaggeration.Value = cDefaultZExaggeration
                trbZExaggeration_Scroll(trbZExaggeration, New EventArgs())
            End If
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' The slider percentage becomes the sun's brightness, e.g. 50 gives 0.5.
    ''' </summary>
    Private Sub trbIlluminationIntensity_Scroll(sender As Object, e As EventArgs) Handles trbIlluminationIntensity.Scroll

        Try
            sunLight.Brightness = trbIlluminationIntensity.Value / 100
            Me.lblIlluminationIntensity.Text = My.Resources.Messages.IlluminationIntensity + ": " + (trbIlluminationIntensity.Value / 100).ToString("0.0")
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub trbIlluminationIntensity_MouseUp(sender As Object, e As Forms.MouseEventArgs) Handles trbIlluminationIntensity.MouseUp

        Try
            If e.Button = MouseButtons.Right Then
                ' Set default value
                trbIlluminationIntensity.Value = cDefaultIlluminationIntensity
                trbIlluminationIntensity_Scroll(trbIlluminationIntensity, New EventArgs())
            End If
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub chkWaypoints_CheckedChanged(sender As Object, e As EventArgs) Handles chkWaypoints.CheckedChanged

        Try
            ShowHideWaypoints()
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Shows or hides waypoints according to the checkbox, building them on first use.
    ''' </summary>
    Private Sub ShowHideWaypoints()

        Try

            If viewport Is Nothing Then Exit Sub

            If chkWaypoints.Checked Then
                ' Built only once: later toggles add or remove the same visuals, and a partial
                ' list left by a cancelled build is kept as it is.
                If wptIcons Is Nothing Then
                    DrawWpt()
                    ' Aplica la exageración a los nuevos objetos
                    ApplyZExaggeration()
                End If
                ' The visuals are added to the viewport only after the build and the exaggeration
                ' transform are both done.
                If wptIcons IsNot Nothing Then
                    For Each pt In wptIcons
                        viewport.Children.Add(pt)
                    Next
                End If
            Else
                ' Unchecking only detaches the visuals; the list is kept for the next time the box
                ' is ticked.
                If wptIcons IsNot Nothing Then
                    For Each pt In wptIcons
                        viewport.Children.Remove(pt)
                    Next
                End If
            End If

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub chkTracks_CheckedChanged(sender As Object, e As EventArgs) Handles chkTracks.CheckedChanged

        Try
            ShowHideTracks()
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Same lazy build, add and remove pattern as the waypoints, applied to the track segment
    ''' visuals.
    ''' </summary>
    Private Sub ShowHideTracks()

        Try

            If viewport Is Nothing Then Exit Sub

            If chkTracks.Checked Then
                If trkLines Is Nothing Then
                    DrawTrk()
                    ' Aplica la exageración a los nuevos objetos
                    ApplyZExaggeration()
                End If
                If trkLines IsNot Nothing Then
                    For Each pt In trkLines
                        viewport.Children.Add(pt)
                    Next
                End If
            Else
                If trkLines IsNot Nothing Then
                    For Each pt In trkLines
                        viewport.Children.Remove(pt)
                    Next
                End If
            End If

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub chkShowGridLatLon_CheckedChanged(sender As Object, e As EventArgs) Handles chkShowGridLatLon.CheckedChanged

        Try
            ShowHideGridLatLon()
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Shows or hides only the lat/lon grid lines; the labels follow their own checkbox, though
    ''' either box builds both lists.
    ''' </summary>
    Private Sub ShowHideGridLatLon()

        Try

            If viewport Is Nothing Then Exit Sub

            If chkShowGridLatLon.Checked Then
                ' Either list missing triggers a full build of lines and labels together.
                If gridLatLonLines Is Nothing OrElse gridLatLonLabels Is Nothing Then
                    DrawGrdLatLon()
                    ' Aplica la exageración a los nuevos objetos
                    ApplyZExaggeration()
                End If
                If gridLatLonLines IsNot Nothing Then
                    For Each pt In gridLatLonLines
                        viewport.Children.Add(pt)
                    Next
                End If
            Else
                If gridLatLonLines IsNot Nothing Then
                    For Each pt In gridLatLonLines
                        viewport.Children.Remove(pt)
                    Next
                End If
            End If

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub chkShowGridLatLonLab_CheckedChanged(sender As Object, e As EventArgs) Handles chkShowGridLatLonLab.CheckedChanged

        Try
            ShowHideGridLatLonLab()
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Same pattern for the lat/lon labels, sharing the build with the lines.
    ''' </summary>
    Private Sub ShowHideGridLatLonLab()

        Try

            If viewport Is Nothing Then Exit Sub

            If chkShowGridLatLonLab.Checked Then
                ' Ticking the labels first builds the lines too, but only the labels are added
                ' here.
                If gridLatLonLines Is Nothing OrElse gridLatLonLabels Is Nothing Then
                    DrawGrdLatLon()
                    ' Aplica la exageración a los nuevos objetos
                    ApplyZExaggeration()
                End If
                If gridLatLonLabels IsNot Nothing Then
                    For Each pt In gridLatLonLabels
                        viewport.Children.Add(pt)
                    Next
                End If
            Else
                If gridLatLonLabels IsNot Nothing Then
                    For Each pt In gridLatLonLabels
                        viewport.Children.Remove(pt)
                    Next
                End If
            End If

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub chkShowGridMet_CheckedChanged(sender As Object, e As EventArgs) Handles chkShowGridMetric.CheckedChanged

        Try
            ShowHideGridMet()
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Shows or hides the metric grid lines, built together with their labels on first use.
    ''' </summary>
    Private Sub ShowHideGridMet()

        Try

            If viewport Is Nothing Then Exit Sub

            If chkShowGridMetric.Checked Then
                ' DrawGrdMetric also returns early when both lists already exist.
                If gridMetricLines Is Nothing OrElse gridMetricLabels Is Nothing Then
                    DrawGrdMetric()
                    ' Aplica la exageración a los nuevos objetos
                    ApplyZExaggeration()
                End If
                If gridMetricLines IsNot Nothing Then
                    For Each pt In gridMetricLines
                        viewport.Children.Add(pt)
                    Next
                End If
            Else
                If gridMetricLines IsNot Nothing Then
                    For Each pt In gridMetricLines
                        viewport.Children.Remove(pt)
                    Next
                End If
            End If

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub chkShowGridMetLab_CheckedChanged(sender As Object, e As EventArgs) Handles chkShowGridMetricLab.CheckedChanged

        Try
            ShowHideGridMetLab()
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Same pattern for the metric labels.
    ''' </summary>
    Private Sub ShowHideGridMetLab()

        Try

            If viewport Is Nothing Then Exit Sub

            If chkShowGridMetricLab.Checked Then
                If gridMetricLines Is Nothing OrElse gridMetricLabels Is Nothing Then
                    DrawGrdMetric()
                    ' Aplica la exageración a los nuevos objetos
                    ApplyZExaggeration()
                End If
                If gridMetricLabels IsNot Nothing Then
                    For Each pt In gridMetricLabels
                        viewport.Children.Add(pt)
                    Next
                End If
            Else
                If gridMetricLabels IsNot Nothing Then
                    For Each pt In gridMetricLabels
                        viewport.Children.Remove(pt)
                    Next
                End If
            End If

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Copies the viewport as rendered into the clipboard as an image.
    ''' </summary>
    Public Sub btnCopyToClipboard_Click(sender As Object, e As EventArgs) Handles btnCopyToClipboard.Click

        Try

            ' Captura el viewport 3d y lo copia en el portapapeles (antialias size)
            ' Ensure the viewport is not null and try capturing the render
            If viewport Is Nothing Then
                Exit Sub
            End If

            ' Verifica si el viewport tiene un tamaño válido y no es una pestaña inicial
            ' Check if the viewport is visible and has a valid size
            If viewport.ActualWidth = 0 OrElse viewport.ActualHeight = 0 Then
                ' A zero size would give an empty bitmap, so nothing is copied, e.g. before the
                ' viewport has been laid out.
                Exit Sub
            End If

            ' Asegúrate de que el viewport esté listo para renderizar
            ' Ensure that the viewport is ready to be rendered
            viewport.UpdateLayout()
            ' Measure and Arrange at the current size make the layout current before the visual is
            ' rendered to the bitmap.
            viewport.Measure(New Size(viewport.ActualWidth, viewport.ActualHeight))
            viewport.Arrange(New Rect(New Size(viewport.ActualWidth, viewport.ActualHeight)))

            ' Captura la visualización antes de la validación de pestaña
            ' Capture the rendering before tab validation
            Dim imgWidth As Integer = CInt(viewport.ActualWidth)
            ' At 96 DPI, one bitmap pixel equals one device-independent unit, so an 800 x 600
            ' viewport gives an 800 x 600 image.
            Dim imgHeight As Integer = CInt(viewport.ActualHeight)

            ' Crea una nueva imagen usando RenderTargetBitmap
            ' Create a new image using RenderTargetBitmap
            Dim renderTarget As New RenderTargetBitmap(imgWidth, imgHeight, 96, 96, PixelFormats.Pbgra32)

            ' Renderiza el viewport en el objeto RenderTargetBitmap
            ' Render the viewport in RenderTargetBitmap
            renderTarget.Render(viewport)

            ' Copia la imagen al portapapeles
            ' Copy the image to the clipboard
            Clipboard.SetImage(renderTarget)

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub chkShowViewCube_CheckedChanged(sender As Object, e As EventArgs) Handles chkShowViewCube.CheckedChanged

        Try
            If viewport Is Nothing Then Exit Sub
            viewport.ShowViewCube = chkShowViewCube.Checked ' Mostrar ViewCube
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub chkShowAxes_CheckedChanged(sender As Object, e As EventArgs) Handles chkShowAxes.CheckedChanged

        Try
            If viewport Is Nothing Then Exit Sub
            viewport.ShowCoordinateSystem = chkShowAxes.Checked ' Mostrar ejes
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub chkShowFPS_CheckedChanged(sender As Object, e As EventArgs) Handles chkShowFPS.CheckedChanged

        Try
            If viewport Is Nothing Then Exit Sub
            viewport.ShowFrameRate = chkShowFPS.Checked
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub chkShowCameraInfo_CheckedChanged(sender As Object, e As EventArgs) Handles chkShowCameraInfo.CheckedChanged

        Try
            If viewport Is Nothing Then Exit Sub
            viewport.ShowCameraInfo = chkShowCameraInfo.Checked
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Keyboard shortcuts that call the same handlers as the toolbar buttons.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean

        Try

            ' keyData includes modifier keys, so Keys.Z matches only a plain Z, and Ctrl+Z or
            ' Shift+Z fall through to the default handling.
            Select Case keyData
                Case Keys.Z ' zoom extents
                    btnZoomExtents_Click(btnZoomExtents, New EventArgs)
                    Return True
                Case Keys.Add, Keys.Oemplus ' zoom in
                    btnZoomIn_Click(btnZoomIn, New EventArgs)
                    Return True
                Case Keys.Subtract, Keys.OemMinus ' zoom out
                    btnZoomOut_Click(btnZoomOut, New EventArgs)
                    Return True
                Case Keys.N ' orient north
                    btnOrientNorth_Click(btnOrientNorth, New EventArgs)
                    Return True
                Case Keys.T ' view top
                    btnViewTop_Click(btnViewTop, New EventArgs)
                    Return True
                Case Keys.F ' view front
                    btnViewFront_Click(btnViewFront, New EventArgs)
                    Return True
                Case Keys.B ' view back
                    btnViewBack_Click(btnViewBack, New EventArgs)
                    Return True
                Case Keys.R ' view right
                    btnViewRight_Click(btnViewRight, New EventArgs)
                    Return True
                Case Keys.L ' view left
                    btnViewLeft_Click(btnViewLeft, New EventArgs)
                    Return True
                ' Returning True in the cases above marks the key as handled so it does not reach
                ' the focused control; all other keys keep their normal handling.
                Case Else
                    ' Permitir que los otros controles manejen sus teclas
                    Return MyBase.ProcessCmdKey(msg, keyData)
            End Select

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Function

End Class
