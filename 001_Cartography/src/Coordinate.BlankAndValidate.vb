' Clears and checks the input fields of the coordinate control's format tabs, and opens a web map
' at the current position. Each Blank routine resets one tab: text boxes are emptied and
' hemisphere combos go back to their defaults. ValidateFields builds a list of range rules for the
' chosen tab and checks each filled field. It then applies the UTM zone rule and runs
' PerformConversions. ExternalServices reads LongitudeRad/LatitudeRad, so it reflects the last
' successful conversion.
Imports Cartography.FunctionsCoord


Partial Public Class Coordinate
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' The extra Coordinate argument tells a handler which control's context menu raised the event.
    ''' </summary>
    Public Delegate Sub ContextMenuStripItemClickedEventHandler(sender As Object, e As ToolStripItemClickedEventArgs, coordinate As Coordinate)
    Public Delegate Sub ContextMenuStripOpeningEventHandler(sender As Object, e As EventArgs, coordinate As Coordinate)


    ''' <summary>
    ''' ValidateFields compares its Integer tab index with these members, so their order must match
    ''' the tabs (Deg = 0 through Metric = 12).
    ''' </summary>
    Public Enum TabCoordinate
        Deg
        DMM
        DMS
        Rad
        UTM
        ECEF
        OLC
        GeoRef
        USNG
        MGRS
        BNG
        IG
        Metric
    End Enum

#Region "Private fields"

#End Region

#Region "Controls"

#End Region

#Region "Private methods"

    ''' <summary>
    ''' Hemisphere combos get mDefEastWest/mDefNorthSouth rather than being emptied, so a blank tab
    ''' still carries a hemisphere; the emptied text boxes are then skipped by ValidateFields.
    ''' </summary>
    Private Sub BlankDeg()
        DegtxtLongitudeDeg.Text = ""
        DegcboLongitudeEW.Text = mDefEastWest
        DegtxtLatitudeDeg.Text = ""
        DegcboLatitudeNS.Text = mDefNorthSouth
    End Sub

    Private Sub BlankDMM()
        DMMtxtLongitudeDeg.Text = ""
        DMMtxtLongitudeMin.Text = ""
        DMMcboLongitudeEW.Text = mDefEastWest
        DMMtxtLatitudeDeg.Text = ""
        DMMtxtLatitudeMin.Text = ""
        DMMcboLatitudeNS.Text = mDefNorthSouth
    End Sub

    Private Sub BlankDMS()
        DMStxtLongitudeDeg.Text = ""
        DMStxtLongitudeMin.Text = ""
        DMStxtLongitudeSec.Text = ""
        DMScboLongitudeEW.Text = mDefEastWest
        DMStxtLatitudeDeg.Text = ""
        DMStxtLatitudeMin.Text = ""
        DMStxtLatitudeSec.Text = ""
        DMScboLatitudeNS.Text = mDefNorthSouth
    End Sub

    Private Sub BlankRad()
        RadtxtLongitudeRad.Text = ""
        RadtxtLatitudeRad.Text = ""
    End Sub

    ''' <summary>
    ''' The zone is emptied too; ValidateFields asks for a zone again only once an easting or
    ''' northing is typed.
    ''' </summary>
    Private Sub BlankUTM()
        UTMtxtEasting.Text = ""
        UTMtxtNorthing.Text = ""
        UTMcboZone.Text = ""
        UTMcboNSZone.Text = mDefNorthSouth
    End Sub

    Private Sub BlankECEF()
        ECEFtxtX.Text = ""
        ECEFtxtY.Text = ""
        ECEFtxtZ.Text = ""
    End Sub

    Private Sub BlankOLC()
        OLCtxtCode.Text = ""
        OLCtxtPlace.Text = ""
    End Sub

    Private Sub BlankGeoRef()
        GeoReftxtQ15Deg.Text = ""
        GeoReftxtQ1Deg.Text = ""
        GeoReftxtLongitude.Text = ""
        GeoReftxtLatitude.Text = ""
    End Sub

    Private Sub BlankUSNG()
        USNGtxtZone.Text = ""
        USNGtxtSQ100000.Text = ""
        USNGtxtX.Text = ""
        USNGtxtY.Text = ""
    End Sub

    Private Sub BlankMGRS()
        MGRStxtZone.Text = ""
        MGRStxtSQ100000.Text = ""
        MGRStxtX.Text = ""
        MGRStxtY.Text = ""
    End Sub

    Private Sub BlankBNG()
        BNGtxtZone.Text = ""
        BNGtxtX.Text = ""
        BNGtxtY.Text = ""
    End Sub

    Private Sub BlankIG()
        IGtxtZone.Text = ""
        IGtxtX.Text = ""
        IGtxtY.Text = ""
    End Sub

    Private Sub BlankMetric()
        MetrictxtEasting.Text = ""
        MetrictxtNorthing.Text = ""
    End Sub

    Private Sub ExternalServices(ByVal url As String)

        Dim Geo2 As FunctionsCoord.GeoCoordRad
        ' The current radians are moved from mDatumRif to mDatumStd before they become degrees;
        ' the height is passed as 0 and not read back.
        Geo2 = Functions.ConvDatum(New GeoCoordRad(LongitudeRad, LatitudeRad, 0), mDatumRif, mDatumStd)

        Dim Lon As Double = Functions.RadToDeg(Geo2.Longitude)
        Dim Lat As Double = Functions.RadToDeg(Geo2.Latitude)

        Dim webAddress As String = url
        ' Formatting with the US culture keeps a dot as the decimal separator whatever the user's
        ' locale, e.g. 45.5 rather than 45,5.
        webAddress = webAddress.Replace("@LAT@", Lat.ToString(App.gAppUSCultureInfo))
        webAddress = webAddress.Replace("@LON@", Lon.ToString(App.gAppUSCultureInfo))
        webAddress = webAddress.Replace("@ZOOM@", 16.ToString())

        Dim oProcess As New Process()
        oProcess.StartInfo.FileName = webAddress
        ' Shell execution hands the address to the operating system's default handler; if starting
        ' fails, the BrowserNotFound message is shown instead of the exception.
        oProcess.StartInfo.UseShellExecute = True
        oProcess.StartInfo.CreateNoWindow = False

        Try
            oProcess.Start()
        Catch ex As Exception
            MessageBox.Show(My.Resources.Messages.BrowserNotFound, Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub


    ''' <summary>
    ''' Checks the fields of the tab: each filled number must be numeric and within its range, and UTM
    ''' needs a zone, an OLC a code and a place found. The first wrong field gets a message and (unless FocusField is False) the focus, and False is returned.
    ''' </summary>
    Public Function ValidateFields(ByVal SelectedTab As Integer, Optional ByVal FocusField As Boolean = True) As Boolean
        ' Each tuple is a text box with its inclusive minimum and maximum;
        ' Double.MinValue/MaxValue bounds mean only the numeric check really applies.
        Dim fields As New List(Of Tuple(Of TextBox, Double, Double))
        Select Case SelectedTab
            Case TabCoordinate.Deg
                ' Degree fields take magnitudes only (0–180, 0–90) because the sign lives in the
                ' E/W and N/S combos, while the radian fields below are signed.
                fields.Add(Tuple.Create(DegtxtLongitudeDeg, 0.0, 180.0)) : fields.Add(Tuple.Create(DegtxtLatitudeDeg, 0.0, 90.0))
            Case TabCoordinate.DMM
                fields.Add(Tuple.Create(DMMtxtLongitudeDeg, 0.0, 180.0)) : fields.Add(Tuple.Create(DMMtxtLongitudeMin, 0.0, 60.0))
                fields.Add(Tuple.Create(DMMtxtLatitudeDeg, 0.0, 90.0)) : fields.Add(Tuple.Create(DMMtxtLatitudeMin, 0.0, 60.0))
            Case TabCoordinate.DMS
                fields.Add(Tuple.Create(DMStxtLongitudeDeg, 0.0, 180.0)) : fields.Add(Tuple.Create(DMStxtLongitudeMin, 0.0, 59.0)) : fields.Add(Tuple.Create(DMStxtLongitudeSec, 0.0, 60.0))
                fields.Add(Tuple.Create(DMStxtLatitudeDeg, 0.0, 90.0)) : fields.Add(Tuple.Create(DMStxtLatitudeMin, 0.0, 59.0)) : fields.Add(Tuple.Create(DMStxtLatitudeSec, 0.0, 60.0))
            Case TabCoordinate.Rad
                fields.Add(Tuple.Create(RadtxtLongitudeRad, -Math.PI, Math.PI)) : fields.Add(Tuple.Create(RadtxtLatitudeRad, -Math.PI / 2, Math.PI / 2))
            Case TabCoordinate.UTM
                fields.Add(Tuple.Create(UTMtxtEasting, Double.MinValue, Double.MaxValue)) : fields.Add(Tuple.Create(UTMtxtNorthing, Double.MinValue, Double.MaxValue))
            Case TabCoordinate.ECEF
                fields.Add(Tuple.Create(ECEFtxtX, Double.MinValue, Double.MaxValue)) : fields.Add(Tuple.Create(ECEFtxtY, Double.MinValue, Double.MaxValue)) : fields.Add(Tuple.Create(ECEFtxtZ, Double.MinValue, Double.MaxValue))
            Case TabCoordinate.GeoRef
                fields.Add(Tuple.Create(GeoReftxtLongitude, 0.0, 5999.0)) : fields.Add(Tuple.Create(GeoReftxtLatitude, 0.0, 5999.0))
            Case TabCoordinate.USNG
                fields.Add(Tuple.Create(USNGtxtX, 0.0, 99999.0)) : fields.Add(Tuple.Create(USNGtxtY, 0.0, 99999.0))
            Case TabCoordinate.MGRS
                fields.Add(Tuple.Create(MGRStxtX, 0.0, 99999.0)) : fields.Add(Tuple.Create(MGRStxtY, 0.0, 99999.0))
            Case TabCoordinate.BNG
                fields.Add(Tuple.Create(BNGtxtX, 0.0, 99999.0)) : fields.Add(Tuple.Create(BNGtxtY, 0.0, 99999.0))
            Case TabCoordinate.IG
                fields.Add(Tuple.Create(IGtxtX, 0.0, 99999.0)) : fields.Add(Tuple.Create(IGtxtY, 0.0, 99999.0))
            Case TabCoordinate.Metric
                fields.Add(Tuple.Create(MetrictxtEasting, Double.MinValue, Double.MaxValue)) : fields.Add(Tuple.Create(MetrictxtNorthing, Double.MinValue, Double.MaxValue))
        End Select
        ' OLC, and any index outside the enum, adds no rules, so this loop does nothing and only
        ' the conversion step can reject them.
        For Each field As Tuple(Of TextBox, Double, Double) In fields
            ' An empty field is never an error here, so a fully blank tab passes this loop.
            If field.Item1.Text = "" Then Continue For
            Dim message As String = Nothing
            ' IsNumeric is tested first so CDbl never sees text it cannot convert; with latitude
            ' 0–90, "abc" gets MustNumeric, "91" gets RangeValue and "90" passes.
            If Not IsNumeric(field.Item1.Text) Then
                message = My.Resources.Messages.MustNumeric
            ElseIf CDbl(field.Item1.Text) < field.Item2 Or CDbl(field.Item1.Text) > field.Item3 Then
                message = My.Resources.Messages.RangeValue
            End If
            If Not IsNothing(message) Then
                MessageBox.Show(message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' With FocusField False a caller can validate without moving the focus; the
                ' message is shown either way.
                If FocusField Then field.Item1.Focus()
                Return False
            End If
        Next
        ' This check comes before the conversion so PerformConversions is not run on a UTM
        ' position without a zone; unlike the field errors, no focus is set here.
        If SelectedTab = TabCoordinate.UTM AndAlso UTMcboZone.Text = "" AndAlso (UTMtxtEasting.Text <> "" Or UTMtxtNorthing.Text <> "") Then
            MessageBox.Show(My.Resources.Messages.UTMZoneRequired, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        ' The callers read LongitudeRad/LatitudeRad next: the radians are brought up to the fields.
        ' The OLC's refusals (missing or invalid code, missing or unknown place) come as exceptions.
        Try
            PerformConversions(SelectedTab)
        Catch ex As Exception When SelectedTab = TabCoordinate.OLC
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
        ' True means every filled field passed and the conversion finished.
        Return True
    End Function

#End Region

End Class
