Imports Cartography
Imports Cartography.FunctionsCoord

''' <summary>
''' The new web map dialog (ribbon New > Web map), written from its caller frmMdi.MenuNewWebMap
''' on the pattern of the maps server utility: the centre (coordinate box, standard datum), the
''' zoom and the web map layers to load. On OK mWebMapCancel is False and mWebMapCenterRad,
''' mWebMapZoomNum and mWebMapLoadMaps hold the choice.
''' </summary>
Public Class frmMdiLoadWebMap

    ''' <summary>
    ''' Read only in Load, where they become the coordinate box's metric datum and projection, so
    ''' they must be set before the form loads.
    ''' </summary>
    Friend mDatumMet As XsdDatums.datumType
    Friend mProjectionMet As XsdMap.projectionType
    ''' <summary>
    ''' Starts True, so closing by the title bar or any way other than OK reads as cancelled.
    ''' </summary>
    Friend mWebMapCancel As Boolean = True
    ''' <summary>
    ''' These three results are filled only on OK and are meaningful only when mWebMapCancel is
    ''' False.
    ''' </summary>
    Friend mWebMapCenterRad As GeoCoordRad
    Friend mWebMapZoomNum As Integer
    Friend mWebMapLoadMaps As List(Of App.LoadMapType)

    Public Sub New()
        InitializeComponent()
        WinForm.FunctionsResolution.ResizeFormResolution(Me, 100)
        WinForm.FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)
    End Sub

    Private Sub frmMdiLoadWebMap_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            With cntCoordinate
                .TabSelected = App.gPreferences.general.defBoxCoordTab
                .DefNorthSouth = App.gPreferences.general.defNorthSouth
                .DefEastWest = App.gPreferences.general.defEastWest
                .OnlyRead = False
                .Theme = App.gPreferences.general.theme
                .DatumRif = App.gStdDatum
                .DatumMet = mDatumMet
                .ProjectionMet = mProjectionMet
                .MetricAdvise = My.Resources.Messages.MetricCoordNotAvailable
                .DecimalDeg = App.gPreferences.general.viewDecimalDeg
                .DecimalMin = App.gPreferences.general.viewDecimalMin
                .DecimalSec = App.gPreferences.general.viewDecimalSec
                .DecimalMet = App.gPreferences.general.viewDecimalMet
                .DecimalRad = App.gPreferences.general.viewDecimalRad
                .ProxyHost = App.gPreferences.proxy.host
                .ProxyPort = App.gPreferences.proxy.port
                .ProxyUserName = App.gPreferences.proxy.userName
                .ProxyPassword = App.gPreferences.proxy.password
                .DatumStd = App.gStdDatum
                ' The handlers are attached each time the form loads.
                AddHandler .ContextMenuStripOpening, AddressOf cntCoordinate_ContextMenuStripOpening
                AddHandler .ContextMenuStripItemClicked, AddressOf cntCoordinate_ContextMenuStripItemClicked
                ' The map opens on the home position of the preferences.
                .LongitudeDeg = Convert.ToDouble(App.gPreferences.general.homeLon)
                .LatitudeDeg = Convert.ToDouble(App.gPreferences.general.homeLat)
                .PerformConversions(0)
            End With

            ' Zoom levels above 12 are for registered copies, as in the maps server utility.
            cboZoom.Items.Clear()
            ' Zooms 1 to 20 are offered. When App.gUok34faq differs from App.jfhfnd78(), only 1 to
            ' 12 are added.
            For i As Integer = 1 To 20
                If App.gUok34faq = App.jfhfnd78() Or i <= 12 Then cboZoom.Items.Add(i.ToString)
            Next
            ' The preview zoom is capped at the highest listed level: a preview zoom of 15 gives
            ' 12 when only 12 levels are listed and 15 when all 20 are.
            cboZoom.Text = Math.Min(App.gPreferences.webMaps.previewZoom, CInt(cboZoom.Items(cboZoom.Items.Count - 1))).ToString

            ' Every web map server, those of the default layers of the preferences ticked.
            lstMaps.Items.Clear()
            ' A server is ticked when any preference entry of type cTypeWebMap has its name,
            ' compared without case. Servers with no entry start unticked.
            For Each lServer As XsdMapsServers.mapsServerType In App.gMapsServers.mapsServerCollection
                Dim lDefault As Boolean = False
                For Each lLoadMap As XsdPreferences.loadMapType In App.gPreferences.webMaps.loadMapCollection
                    If lLoadMap.type = App.cTypeWebMap AndAlso lLoadMap.map.ToLower = lServer.name.ToLower Then lDefault = True
                Next
                lstMaps.Items.Add(lServer.name, lDefault)
            Next
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOk.Click
        Try
            ' The checks run in order (the fields of the current tab, then a usable coordinate,
            ' then at least one map). Each failure focuses the control at fault and keeps the
            ' dialog open.
            If Not cntCoordinate.ValidateFields(cntCoordinate.TabSelected) Then
                cntCoordinate.Focus()
                Exit Sub
            End If
            ' Double.MinValue in either radian value is taken as no valid coordinate.
            If cntCoordinate.LongitudeRad = Double.MinValue Or cntCoordinate.LatitudeRad = Double.MinValue Then
                cntCoordinate.Focus()
                MessageBox.Show(My.Resources.Messages.InvalidCoord, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If lstMaps.CheckedItems.Count = 0 Then
                lstMaps.Focus()
                MessageBox.Show(My.Resources.Messages.Required, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            mWebMapCenterRad = New GeoCoordRad(cntCoordinate.LongitudeRad, cntCoordinate.LatitudeRad, 0)
            ' The combo's items are integer strings, so CInt reads the chosen level.
            mWebMapZoomNum = CInt(cboZoom.Text)
            mWebMapLoadMaps = New List(Of App.LoadMapType)
            ' The first ticked map lies at the bottom, each next one over it.
            For Each lName As String In lstMaps.CheckedItems
                Dim lOpacity As Single = 1
                ' Opacity comes from a preference entry of the same name, compared without case
                ' and without checking its type. The last match wins, and 1 is used when none
                ' matches.
                For Each lLoadMap As XsdPreferences.loadMapType In App.gPreferences.webMaps.loadMapCollection
                    If lLoadMap.map.ToLower = lName.ToLower Then lOpacity = CSng(lLoadMap.opacity)
                Next
                mWebMapLoadMaps.Add(New App.LoadMapType With {.Type = App.cTypeWebMap, .Map = lName, .Opacity = lOpacity, .ZIndex = mWebMapLoadMaps.Count + 1})
            Next
            mWebMapCancel = False
            Close()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        mWebMapCancel = True
        Close()
    End Sub

End Class
