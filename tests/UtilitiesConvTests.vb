Imports System.IO
Imports System.Reflection
Imports Xunit

' Coordinate conversion and distance/azimuth, typed into the forms' coordinate boxes as a user
' types them and run through the forms' own buttons.
Public Class UtilitiesConvTests

    ''' <summary>
    ''' Shared Sub New runs once, before this class is first used. LoadDefs therefore runs before
    ''' any test here reads the datums, projection presets or conversion units that it looks up
    ''' through Cartography.App.
    ''' </summary>
    Shared Sub New()
        LoadDefs()
    End Sub

    ''' <summary>
    ''' Looks up a private instance method by its name and calls it with the form as sender and
    ''' EventArgs.Empty, as a click or load would. GetMethod with NonPublic returns Nothing for a
    ''' misspelt or public handler, so the Invoke then throws NullReferenceException. An exception
    ''' inside the handler comes out as TargetInvocationException.
    ''' </summary>
    Private Shared Sub Raise(ByVal frm As Object, ByVal handler As String)
        frm.GetType().GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm, {frm, EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Controls.Find with True also searches nested containers such as tab pages, and the first
    ''' control with that Name is taken. If the Name is not found, the array is empty and (0) throws
    ''' IndexOutOfRangeException, so a renamed control fails the test right at the lookup.
    ''' </summary>
    Private Shared Function Field(ByVal box As Control, ByVal name As String) As Control
        Return box.Controls.Find(name, True)(0)
    End Function

    ''' <summary>
    ''' The tests below raise the forms' private handlers by hand and read fields by control name.
    ''' The forms are never shown unless a test calls Show, so nothing runs until it is raised.
    ''' </summary>
    <Fact>
    Public Sub CoordConversionGivesTheUtmOfATypedPoint()
        ' 45 N 9 E, WGS 84: UTM 32 T, E 500000, N 4982950.4 (published)
        Using lFrm As New frmMdiUtCoordConv
            ' Because the form is not shown, its Load event never fires on its own. Raising it
            ' here runs that setup before any field is typed.
            Raise(lFrm, "frmMdiUtCoordConv_Load")
            ' Only the degrees fields are filled. The minutes, seconds and hemisphere boxes keep
            ' whatever Load gave them.
            Field(lFrm.cntCoordinateFrom, "DegtxtLongitudeDeg").Text = "9"
            Field(lFrm.cntCoordinateFrom, "DegtxtLatitudeDeg").Text = "45"
            ' the check the button makes first: a validated box holds the typed point (else "Required")
            Assert.True(lFrm.cntCoordinateFrom.ValidateFields(lFrm.cntCoordinateFrom.TabSelected))
            ' ValidateFields stored the typed 45 as radians. The precision argument rounds both
            ' sides to 6 decimals before they are compared, so 45.0000004 would still pass.
            Assert.Equal(45, Cartography.Functions.RadToDeg(lFrm.cntCoordinateFrom.LatitudeRad), 6)
            ' The Convert handler fills cntCoordinateTo, whose UTM fields are read below.
            Raise(lFrm, "cmdConvertTo_Click")
            ' Precision 0 rounds both sides to whole metres, with midpoints going to even. So the
            ' northing passes for any result from 4982949.5 to 4982950.5, because 4982950.4 rounds
            ' to 4982950.
            Assert.Equal(500000, CDbl(Field(lFrm.cntCoordinateTo, "UTMtxtEasting").Text), 0)
            Assert.Equal(4982950.4, CDbl(Field(lFrm.cntCoordinateTo, "UTMtxtNorthing").Text), 0)
            ' Only the zone number is compared as text. The latitude band letter is not checked.
            Assert.Equal("32", Field(lFrm.cntCoordinateTo, "UTMcboZone").Text)
        End Using
    End Sub

    <Fact>
    Public Sub DistanceAndAzimuthBetweenTwoTypedPoints()
        ' Flinders Peak to Buninyong (Vincenty's example): 54972.271 m, 306 deg 52' 05.37"
        ' metres and degrees (ConversionUnits.xml 9001 and 9102), as the start sets them from the preferences
        App.gDistanceScale = Cartography.FunctionsXml.GetConversionUnitById(Cartography.App.gConversionUnits, 9001, "length").scale
        ' Both scales are globals read from Cartography.App.gConversionUnits, so that list must be
        ' loaded before this line. They stay set after the test, so later tests in the same
        ' process see these units too.
        App.gCourseScale = Cartography.FunctionsXml.GetConversionUnitById(Cartography.App.gConversionUnits, 9102, "angle").scale
        Using lFrm As New frmMdiUtDistAzimuth
            Raise(lFrm, "frmMdiUtDistAzimuth_Load")
            ' VB's / is floating-point division. 144 + 25/60 + 29.5244/3600 is about 144.4248679
            ' degrees. ToString uses the current culture, so the decimal separator is the one the
            ' box parses under that same culture.
            Field(lFrm.cntCoordinateFrom, "DegtxtLongitudeDeg").Text = (144 + 25 / 60 + 29.5244 / 3600).ToString()
            Field(lFrm.cntCoordinateFrom, "DegtxtLatitudeDeg").Text = (37 + 57 / 60 + 3.7203 / 3600).ToString()
            ' Only the latitude hemispheres are set, to S on both points. The longitudes keep the
            ' box's default.
            Field(lFrm.cntCoordinateFrom, "DegcboLatitudeNS").Text = "S"
            Field(lFrm.cntCoordinateTo, "DegtxtLongitudeDeg").Text = (143 + 55 / 60 + 35.3839 / 3600).ToString()
            Field(lFrm.cntCoordinateTo, "DegtxtLatitudeDeg").Text = (37 + 39 / 60 + 10.1561 / 3600).ToString()
            Field(lFrm.cntCoordinateTo, "DegcboLatitudeNS").Text = "S"
            Raise(lFrm, "cmdComputeDA_Click")
            ' With precision 0, 54972.271 becomes 54972, so the result must round to the same
            ' whole metre.
            Assert.Equal(54972.271, CDbl(lFrm.txtDistance.Text), 0)
            ' 306 + 52/60 + 5.37/3600 is about 306.8681583, which rounds to 306.868 at 3 decimals.
            ' The computed azimuth must land within about half a thousandth of a degree.
            Assert.Equal(306 + 52 / 60 + 5.37 / 3600, CDbl(lFrm.txtAzimuth.Text), 3)
        End Using
    End Sub

    <Fact>
    Public Sub CoordinateBoxBlanksAMetricPointItsProjectionCantInvert()
        ' Monte Mario / Italy zone 1 metres read as British National Grid metres: no inverse
        Using lFrm As New frmMdiUtCoordConv
            Raise(lFrm, "frmMdiUtCoordConv_Load")
            ' The source box gets datum 6277 as both its reference and its metric datum. It also
            ' gets the projection from CopyProjectionPreset's result for preset 27700, so its
            ' Metric tab works in that projection.
            lFrm.cntCoordinateFrom.DatumRif = Cartography.FunctionsXml.GetDatumById(Cartography.App.gDatums, 6277)
            lFrm.cntCoordinateFrom.DatumMet = lFrm.cntCoordinateFrom.DatumRif
            lFrm.cntCoordinateFrom.ProjectionMet = Cartography.FunctionsMap.CopyProjectionPreset(Cartography.FunctionsXml.GetProjectionPresetByIdProjectionPreset(Cartography.App.gProjectionPresets, 27700)).projection
            Field(lFrm.cntCoordinateFrom, "MetrictxtEasting").Text = "1515000"
            Field(lFrm.cntCoordinateFrom, "MetrictxtNorthing").Text = "5035000"
            ' The conversion is started directly from the Metric tab. Nothing here switches tabs
            ' or presses a button.
            lFrm.cntCoordinateFrom.PerformConversions(Cartography.Coordinate.TabCoordinate.Metric)
            ' Only the easting is checked. An empty field, not a zero, marks the point that could
            ' not be converted.
            Assert.Equal("", Field(lFrm.cntCoordinateFrom, "MetrictxtEasting").Text)
        End Using
    End Sub

    <Fact>
    Public Sub CoordinateBoxWithoutAReferenceDatumOpensItsMenu()
        ' a typed point and a position in the history, no reference datum: the menu opens without the history list
        Using lBox As New Cartography.Coordinate With {.DatumStd = App.gStdDatum}
            ' The history is shared state. It is cleared in the Finally below even when an
            ' assertion fails, so other tests never see this point.
            Cartography.CoordinateClipboard.SetHistoryCoordinates(New Cartography.FunctionsCoord.GeoCoordRad(0.1, 0.8, 0), 6)
            Try
                Field(lBox, "DegtxtLongitudeDeg").Text = "9"
                Field(lBox, "DegtxtLatitudeDeg").Text = "45"
                Dim lOpened As Boolean = False
                ' The lambda's three parameters match the arguments the box's event passes. Only
                ' the fact that it fired is recorded.
                AddHandler lBox.ContextMenuStripOpening, Sub(s, e, c) lOpened = True
                ' The Opening handler is private, so it is invoked through reflection with a new
                ' CancelEventArgs, as the menu would raise it. A throw inside the handler fails
                ' the test before lOpened is checked.
                lBox.GetType().GetMethod("ContextMenuStrip1_Opening", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(lBox, {lBox, New System.ComponentModel.CancelEventArgs})
                Assert.True(lOpened)
            Finally
                Cartography.CoordinateClipboard.ClearHistoryCoordinates()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub BngAndIgTabsShowTheGridReference()
        ' London 0.1246 W 51.5007 N: TQ 30268 79646 (cs2cs, OSGB 1936 shift 375,-111,431)
        Using lFrm As New frmMdiUtCoordConv
            ' Show raises the real Load event and creates the window handles, instead of raising
            ' the handler by hand.
            lFrm.Show()
            Field(lFrm.cntCoordinateFrom, "DegtxtLongitudeDeg").Text = "0.1246"
            Field(lFrm.cntCoordinateFrom, "DegcboLongitudeEW").Text = "W"
            Field(lFrm.cntCoordinateFrom, "DegtxtLatitudeDeg").Text = "51.5007"
            Dim lTabs As TabControl = CType(Field(lFrm.cntCoordinateFrom, "TabControl1"), TabControl)
            ' Selecting the BNG tab is the only step that converts the typed degrees. No button or
            ' PerformConversions call is made.
            lTabs.SelectedIndex = Cartography.Coordinate.TabCoordinate.BNG
            Assert.Equal("TQ 30268 79646", Field(lFrm.cntCoordinateFrom, "BNGtxtZone").Text & " " & Field(lFrm.cntCoordinateFrom, "BNGtxtX").Text & " " & Field(lFrm.cntCoordinateFrom, "BNGtxtY").Text)
            ' Switching on to IG has no assertion. The test only needs that switch to complete
            ' without an exception.
            lTabs.SelectedIndex = Cartography.Coordinate.TabCoordinate.IG
        End Using
    End Sub

    <Fact>
    Public Sub BngTabOfABoxOnOsgb36ShowsTheGridReference()
        ' London on "OSGB 1936 / British National Grid": TQ 30268 79646 (cs2cs), and back to the metres
        Using lFrm As New frmMdiUtCoordConv
            Raise(lFrm, "frmMdiUtCoordConv_Load")
            Dim lBox As Cartography.Coordinate = lFrm.cntCoordinateFrom
            lBox.DatumRif = Cartography.FunctionsXml.GetDatumById(Cartography.App.gDatums, 6277)
            lBox.DatumMet = lBox.DatumRif
            lBox.ProjectionMet = Cartography.FunctionsMap.CopyProjectionPreset(Cartography.FunctionsXml.GetProjectionPresetByIdProjectionPreset(Cartography.App.gProjectionPresets, 27700)).projection
            ' The metres carry fractions. The expected grid reference keeps 30268 and 79646, so
            ' 179646.6 is cut to 79646 rather than rounded to 79647.
            Field(lBox, "MetrictxtEasting").Text = "530268.4"
            Field(lBox, "MetrictxtNorthing").Text = "179646.6"
            lBox.PerformConversions(Cartography.Coordinate.TabCoordinate.Metric)
            Assert.Equal("TQ 30268 79646", Field(lBox, "BNGtxtZone").Text & " " & Field(lBox, "BNGtxtX").Text & " " & Field(lBox, "BNGtxtY").Text)
            ' Converting back from the BNG tab starts from whole metres, so the results compare as
            ' 530268 and 179646 at precision 0.
            lBox.PerformConversions(Cartography.Coordinate.TabCoordinate.BNG)
            Assert.Equal(530268, CDbl(Field(lBox, "MetrictxtEasting").Text), 0)
            Assert.Equal(179646, CDbl(Field(lBox, "MetrictxtNorthing").Text), 0)
        End Using
    End Sub

    <Fact>
    Public Sub BngTabOfAWholeMetreComesBackAsTypedThroughTheTabs()
        ' OSGB 1936 / British National Grid box: Metric 325000 673500 is NT 25000 73500, also after the
        ' radians tab (8 decimals) and back on the metres (they came a hair under the metre: NT 24999)
        Using lFrm As New frmMdiUtCoordConv
            lFrm.Show()
            Dim lBox As Cartography.Coordinate = lFrm.cntCoordinateFrom
            lBox.DatumRif = Cartography.FunctionsXml.GetDatumById(Cartography.App.gDatums, 6277)
            lBox.DatumMet = lBox.DatumRif
            lBox.ProjectionMet = Cartography.FunctionsMap.CopyProjectionPreset(Cartography.FunctionsXml.GetProjectionPresetByIdProjectionPreset(Cartography.App.gProjectionPresets, 27700)).projection
            Dim lTabs As TabControl = CType(Field(lBox, "TabControl1"), TabControl)
            ' The Metric tab is selected before typing, so the first switch converts from the
            ' metres typed in.
            lTabs.SelectedIndex = Cartography.Coordinate.TabCoordinate.Metric
            Field(lBox, "MetrictxtEasting").Text = "325000"
            Field(lBox, "MetrictxtNorthing").Text = "673500"
            ' Each SelectedIndex change converts from the tab just left. The second BNG reading
            ' therefore comes from the radians, not from the typed metres.
            For Each lTab As Integer In {Cartography.Coordinate.TabCoordinate.BNG, Cartography.Coordinate.TabCoordinate.Rad, Cartography.Coordinate.TabCoordinate.BNG}
                lTabs.SelectedIndex = lTab
            Next
            Assert.Equal("NT 25000 73500", Field(lBox, "BNGtxtZone").Text & " " & Field(lBox, "BNGtxtX").Text & " " & Field(lBox, "BNGtxtY").Text)
            lTabs.SelectedIndex = Cartography.Coordinate.TabCoordinate.Metric
            ' The Metric text is compared exactly. A value a hair below 325000 must still come
            ' back shown as the whole metre, with no decimals.
            Assert.Equal("325000 673500", Field(lBox, "MetrictxtEasting").Text & " " & Field(lBox, "MetrictxtNorthing").Text)
        End Using
    End Sub

    <Fact>
    Public Sub OlcShortCodeWithoutPlaceIsRefusedWithAMessage()
        ' 889J+XQ is completed near a place: without one, a message and False (the Convert button's Catch ended the program)
        Using lFrm As New frmMdiUtCoordConv
            Raise(lFrm, "frmMdiUtCoordConv_Load")
            Field(lFrm.cntCoordinateFrom, "OLCtxtCode").Text = "889J+XQ"
            Dim lShown As Boolean = False
            ' A Windows Forms Timer ticks only while messages are pumped. The modal message box
            ' inside ValidateFields pumps them, so the tick can close it. Without that, the call
            ' would block the test.
            Dim lTimer As New Timer With {.Interval = 200}
            AddHandler lTimer.Tick, Sub()
                                        For Each lForm As Form In Application.OpenForms
                                            ' The form is matched by the type name MessageBoxForm.
                                            ' Exit For leaves the loop right after Close, so the
                                            ' loop stops before any further items of OpenForms are
                                            ' enumerated. If no open form has that name, lShown
                                            ' stays False.
                                            If lForm.GetType().Name = "MessageBoxForm" Then lShown = True : lForm.Close() : Exit For
                                        Next
                                    End Sub
            lTimer.Start()
            Assert.False(lFrm.cntCoordinateFrom.ValidateFields(Cartography.Coordinate.TabCoordinate.OLC))
            ' The timer is stopped before asserting, so it does not go on ticking.
            lTimer.Stop()
            Assert.True(lShown)
        End Using
    End Sub

    <Fact>
    Public Sub SelectionStepsShowTheCurrentRowOfAFilteredList()
        ' Sel projection: a filter typed in the preset and datum steps leaves a name chosen, not a blank one
        App.gTmpProjectionPreset = Nothing
        Using lFrm As New frmSelectProjectionPreset
            lFrm.Show()
            lFrm.txtFilter.Text = "Kingdom"
            Assert.Equal(Global.My.Resources.Messages.ComboUserData, lFrm.cboProjectionPreset.Text)
        End Using
        ' The datum form reads gTmpDatum, which is set here to datum 6326 before the form is
        ' shown.
        App.gTmpDatum = Cartography.FunctionsXml.GetDatumById(Cartography.App.gDatums, 6326)
        Using lFrm As New frmSelectDatum
            lFrm.Show()
            lFrm.txtFilter.Text = "OSGB"
            Assert.Equal("OSGB 1936", lFrm.cboDatum.Text)
        End Using
    End Sub

End Class
