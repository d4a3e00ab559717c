' Converts a coordinate entered on one tab of the control into every other notation the control
' offers, using the radian latitude and longitude text boxes as the shared hub. PerformConversions
' first reads the selected tab's fields, writes "0" into any blank ones, and writes the resulting
' point as radians. Where a notation needs it, the point is shifted between mDatumRif and
' mDatumStd or mDatumMet. It then reads the radian boxes back and regenerates each other tab
' inside its own Try, so a failure blanks only that tab through its Blank helper. The radian boxes
' are rounded last, after every other tab has used their full precision.
Imports System.Drawing.Drawing2D
Imports Cartography.FunctionsCoord
Imports Newtonsoft.Json
Partial Public Class Coordinate
    Inherits UserControl

#Region "PerformConversions"

    ''' <summary>
    ''' SelectedTab picks the source notation by index, 0 to 12 as matched below. Any other value
    ''' skips the input section and simply regenerates every tab from whatever the radian boxes
    ''' already hold.
    ''' </summary>
    Public Sub PerformConversions(ByVal SelectedTab As Integer)


        'Get actual lat and long
        Select Case SelectedTab
            'Decimal degrees
            Case 0
                ' Returns without touching any tab only when both fields are empty. If just one is
                ' filled, the other is set to "0" in the text box itself, so the user sees the
                ' zero that was used.
                If DegtxtLongitudeDeg.Text = "" And DegtxtLatitudeDeg.Text = "" Then Return
                If DegtxtLongitudeDeg.Text = "" Then DegtxtLongitudeDeg.Text = "0"
                If DegtxtLatitudeDeg.Text = "" Then DegtxtLatitudeDeg.Text = "0"
                ' The hemisphere combo only flips the sign: 12.5 with W becomes -12.5 degrees,
                ' about -0.21817 radians. IIf returns Object and evaluates both branches, hence
                ' the CDbl wrap. CDbl parses with the current culture's decimal separator, and a
                ' non-numeric entry throws out of this method because the input section has no
                ' Try.
                RadtxtLongitudeRad.Text = DegToRad(CDbl(DegtxtLongitudeDeg.Text) * CDbl(IIf(DegcboLongitudeEW.Text = "W", -1, 1))).ToString
                RadtxtLatitudeRad.Text = DegToRad(CDbl(DegtxtLatitudeDeg.Text) * CDbl(IIf(DegcboLatitudeNS.Text = "S", -1, 1))).ToString

                'Decimal minutes
            Case 1
                ' Same pattern as decimal degrees: only when all four fields are empty is there
                ' nothing to convert.
                If DMMtxtLongitudeDeg.Text = "" And DMMtxtLongitudeMin.Text = "" And DMMtxtLatitudeDeg.Text = "" And DMMtxtLatitudeMin.Text = "" Then Return
                If DMMtxtLongitudeDeg.Text = "" Then DMMtxtLongitudeDeg.Text = "0"
                If DMMtxtLongitudeMin.Text = "" Then DMMtxtLongitudeMin.Text = "0"
                If DMMtxtLatitudeDeg.Text = "" Then DMMtxtLatitudeDeg.Text = "0"
                If DMMtxtLatitudeMin.Text = "" Then DMMtxtLatitudeMin.Text = "0"
                ' CoordDMM takes the sign separately from degrees and minutes, so the hemisphere
                ' is passed as -1 or 1 rather than by negating the degree value. Degrees go
                ' through CInt and minutes through CDbl.
                RadtxtLongitudeRad.Text = DmmToRad(New CoordDMM(CInt(IIf(DMMcboLongitudeEW.Text = "W", -1, 1)), CInt(DMMtxtLongitudeDeg.Text), CDbl(DMMtxtLongitudeMin.Text))).ToString
                RadtxtLatitudeRad.Text = DmmToRad(New CoordDMM(CInt(IIf(DMMcboLatitudeNS.Text = "S", -1, 1)), CInt(DMMtxtLatitudeDeg.Text), CDbl(DMMtxtLatitudeMin.Text))).ToString

                'Degree minutes seconds
            Case 2
                ' Only an all-empty DMS tab returns early; each blank field is then zero-filled on
                ' its own.
                If DMStxtLongitudeDeg.Text = "" And DMStxtLongitudeMin.Text = "" And DMStxtLongitudeSec.Text = "" _
                    And DMStxtLatitudeDeg.Text = "" And DMStxtLatitudeMin.Text = "" And DMStxtLatitudeSec.Text = "" Then
                    Return
                End If
                If DMStxtLongitudeDeg.Text = "" Then DMStxtLongitudeDeg.Text = "0"
                If DMStxtLongitudeMin.Text = "" Then DMStxtLongitudeMin.Text = "0"
                If DMStxtLongitudeSec.Text = "" Then DMStxtLongitudeSec.Text = "0"
                If DMStxtLatitudeDeg.Text = "" Then DMStxtLatitudeDeg.Text = "0"
                If DMStxtLatitudeMin.Text = "" Then DMStxtLatitudeMin.Text = "0"
                If DMStxtLatitudeSec.Text = "" Then DMStxtLatitudeSec.Text = "0"
                ' Degrees and minutes are parsed with CInt and only seconds with CDbl. A
                ' fractional minute entry is therefore rounded to a whole number before DmsToRad
                ' sees it: 30.5 becomes 30, as CInt rounds halves to even.
                RadtxtLongitudeRad.Text = DmsToRad(New CoordDMS(CInt(IIf(DMScboLongitudeEW.Text = "W", -1, 1)), CInt(DMStxtLongitudeDeg.Text), CInt(DMStxtLongitudeMin.Text), CDbl(DMStxtLongitudeSec.Text))).ToString
                RadtxtLatitudeRad.Text = DmsToRad(New CoordDMS(CInt(IIf(DMScboLatitudeNS.Text = "S", -1, 1)), CInt(DMStxtLatitudeDeg.Text), CInt(DMStxtLatitudeMin.Text), CDbl(DMStxtLatitudeSec.Text))).ToString

                'Radians
            Case 3
                ' The radian boxes are already the hub, so this case only zero-fills, and the
                ' output section works from them directly.
                If RadtxtLongitudeRad.Text = "" And RadtxtLatitudeRad.Text = "" Then Return
                If RadtxtLongitudeRad.Text = "" Then RadtxtLongitudeRad.Text = "0"
                If RadtxtLatitudeRad.Text = "" Then RadtxtLatitudeRad.Text = "0"

                'UTM
            Case 4
                ' UTM input is converted on mDatumRif, the same datum the UTM output block uses,
                ' so input and output follow matching datums.
                If UTMtxtEasting.Text = "" And UTMtxtNorthing.Text = "" And UTMcboZone.Text = "" Then Return
                If UTMtxtEasting.Text = "" Then UTMtxtEasting.Text = "0"
                If UTMtxtNorthing.Text = "" Then UTMtxtNorthing.Text = "0"
                ' CChar keeps only the first character of the north/south box.
                With New GeoCoordUTM(CInt(UTMcboZone.Text), CChar(UTMcboNSZone.Text), CDbl(UTMtxtEasting.Text), CDbl(UTMtxtNorthing.Text), 0)
                    Dim GeoRad As GeoCoordRad = .ToGeoCoordRad(mDatumRif)
                    RadtxtLongitudeRad.Text = GeoRad.Longitude.ToString
                    RadtxtLatitudeRad.Text = GeoRad.Latitude.ToString
                End With

            Case 5
                ' Geocentric X, Y and Z are read as doubles and converted back to radians on
                ' mDatumRif, matching the ECEF output block.
                If ECEFtxtX.Text = "" And ECEFtxtY.Text = "" And ECEFtxtZ.Text = "" Then Return
                If ECEFtxtX.Text = "" Then ECEFtxtX.Text = "0"
                If ECEFtxtY.Text = "" Then ECEFtxtY.Text = "0"
                If ECEFtxtZ.Text = "" Then ECEFtxtZ.Text = "0"
                With New GeoCoordECEF(CDbl(ECEFtxtX.Text), CDbl(ECEFtxtY.Text), CDbl(ECEFtxtZ.Text))
                    Dim GeoRad As GeoCoordRad = .ToGeoCoordRad(mDatumRif)
                    RadtxtLongitudeRad.Text = GeoRad.Longitude.ToString
                    RadtxtLatitudeRad.Text = GeoRad.Latitude.ToString
                End With

            Case 6
                ' There is no zero-fill here: code and place pass through as text, and either may
                ' be empty as long as the other is not.
                If OLCtxtCode.Text = "" And OLCtxtPlace.Text = "" Then Return
                Dim GeoOLC As New GeoCoordOLC(OLCtxtCode.Text, OLCtxtPlace.Text)
                ' Unlike the other cases, this conversion receives the control's proxy host, port,
                ' user name and password instead of a datum, and no datum shift is applied to its
                ' result.
                Dim GeoRad As GeoCoordRad = GeoOLC.ToGeoCoordRad(ProxyHost, ProxyPort, ProxyUserName, ProxyPassword)
                RadtxtLongitudeRad.Text = GeoRad.Longitude.ToString
                RadtxtLatitudeRad.Text = GeoRad.Latitude.ToString

            Case 7
                ' CShort limits the two GeoRef numeric parts to the Int16 range, -32768 to 32767,
                ' and a larger entry throws an OverflowException out of the method. The two letter
                ' fields are not zero-filled.
                If GeoReftxtQ15Deg.Text = "" And GeoReftxtQ1Deg.Text = "" And GeoReftxtLongitude.Text = "" And GeoReftxtLatitude.Text = "" Then Return
                If GeoReftxtLongitude.Text = "" Then GeoReftxtLongitude.Text = "0"
                If GeoReftxtLatitude.Text = "" Then GeoReftxtLatitude.Text = "0"
                ' GeoRef takes no datum argument, so changing mDatumRif does not affect it.
                With New GeoCoordGeoRef(GeoReftxtQ15Deg.Text, GeoReftxtQ1Deg.Text, CShort(GeoReftxtLongitude.Text), CShort(GeoReftxtLatitude.Text), 0)
                    Dim GeoRad As GeoCoordRad = .ToGeoCoordRad
                    RadtxtLongitudeRad.Text = GeoRad.Longitude.ToString
                    RadtxtLatitudeRad.Text = GeoRad.Latitude.ToString
                End With

            Case 8
                ' Zone and 100 km square stay as text; only X and Y are zero-filled and parsed
                ' with CInt.
                If USNGtxtZone.Text = "" And USNGtxtSQ100000.Text = "" And USNGtxtX.Text = "" And USNGtxtY.Text = "" Then Return
                If USNGtxtX.Text = "" Then USNGtxtX.Text = "0"
                If USNGtxtY.Text = "" Then USNGtxtY.Text = "0"
                With New GeoCoordUSNG(USNGtxtZone.Text, USNGtxtSQ100000.Text, CInt(USNGtxtX.Text), CInt(USNGtxtY.Text), 0)
                    Dim GeoRad As GeoCoordRad = .ToGeoCoordRad(mDatumRif)
                    RadtxtLongitudeRad.Text = GeoRad.Longitude.ToString
                    RadtxtLatitudeRad.Text = GeoRad.Latitude.ToString
                End With

            Case 9
                ' Same layout as USNG but built as GeoCoordMGRS, and likewise converted on
                ' mDatumRif.
                If MGRStxtZone.Text = "" And MGRStxtSQ100000.Text = "" And MGRStxtX.Text = "" And MGRStxtY.Text = "" Then Return
                If MGRStxtX.Text = "" Then MGRStxtX.Text = "0"
                If MGRStxtY.Text = "" Then MGRStxtY.Text = "0"
                With New GeoCoordMGRS(MGRStxtZone.Text, MGRStxtSQ100000.Text, CInt(MGRStxtX.Text), CInt(MGRStxtY.Text), 0)
                    Dim GeoRad As GeoCoordRad = .ToGeoCoordRad(mDatumRif)
                    RadtxtLongitudeRad.Text = GeoRad.Longitude.ToString
                    RadtxtLatitudeRad.Text = GeoRad.Latitude.ToString
                End With

            Case 10
                If BNGtxtZone.Text = "" And BNGtxtX.Text = "" And BNGtxtY.Text = "" Then Return
                If BNGtxtX.Text = "" Then BNGtxtX.Text = "0"
                If BNGtxtY.Text = "" Then BNGtxtY.Text = "0"
                ' The BNG grid reference is turned into radians on mDatumStd and then shifted to
                ' mDatumRif, the reverse of the ConvDatum call in its output block.
                With New GeoCoordBNG(BNGtxtZone.Text, CInt(BNGtxtX.Text), CInt(BNGtxtY.Text), 0)
                    Dim GeoRad As GeoCoordRad = ConvDatum(.ToGeoCoordRad, mDatumStd, mDatumRif)
                    RadtxtLongitudeRad.Text = GeoRad.Longitude.ToString
                    RadtxtLatitudeRad.Text = GeoRad.Latitude.ToString
                End With

            Case 11
                If IGtxtZone.Text = "" And IGtxtX.Text = "" And IGtxtY.Text = "" Then Return
                If IGtxtX.Text = "" Then IGtxtX.Text = "0"
                If IGtxtY.Text = "" Then IGtxtY.Text = "0"
                ' Same two-step path as BNG: grid to radians on mDatumStd, then ConvDatum to
                ' mDatumRif.
                With New GeoCoordIG(IGtxtZone.Text, CInt(IGtxtX.Text), CInt(IGtxtY.Text), 0)
                    Dim GeoRad As GeoCoordRad = ConvDatum(.ToGeoCoordRad, mDatumStd, mDatumRif)
                    RadtxtLongitudeRad.Text = GeoRad.Longitude.ToString
                    RadtxtLatitudeRad.Text = GeoRad.Latitude.ToString
                End With

            Case 12
                If MetrictxtEasting.Text = "" And MetrictxtNorthing.Text = "" Then Return
                If MetrictxtEasting.Text = "" Then MetrictxtEasting.Text = "0"
                If MetrictxtNorthing.Text = "" Then MetrictxtNorthing.Text = "0"
                With New CartMeters(CDbl(MetrictxtEasting.Text), CDbl(MetrictxtNorthing.Text), 0)
                    ' Projected metres are unprojected in mDatumMet, then shifted to mDatumRif.
                    ' The output block below runs the same two steps in reverse order.
                    ' A point the projection can't invert (Nothing) leaves the metric fields blank.
                    Dim GeoInv As GeoCoordRad = .ProjectionInverse(mDatumMet, mProjectionMet)
                    ' Because Return exits before the output section, every other tab keeps what
                    ' it showed before.
                    If IsNothing(GeoInv) Then BlankMetric() : Return
                    Dim GeoRad As GeoCoordRad = ConvDatum(GeoInv, mDatumMet, mDatumRif)
                    RadtxtLongitudeRad.Text = GeoRad.Longitude.ToString
                    RadtxtLatitudeRad.Text = GeoRad.Latitude.ToString
                End With

        End Select

        'Convert all to desired types
        If SelectedTab <> 0 Then
            'Decimal degrees
            Try
                ' Each output block skips the tab that supplied the input, so the user's own entry
                ' isn't replaced by a rounded round-trip copy. Every block re-reads the unrounded
                ' radian text.
                Dim LongitudeDeg As Double = RadToDeg(CDbl(RadtxtLongitudeRad.Text))
                DegtxtLongitudeDeg.Text = Math.Abs(Math.Round(LongitudeDeg, mDecimalDeg)).ToString
                ' The hemisphere combo is set only when the rounded text isn't "0". With
                ' mDecimalDeg of 4, -0.00001 rounds to -0, Math.Abs makes it 0, and the combo
                ' keeps whatever it showed before. An exact 0 also leaves it unchanged.
                If LongitudeDeg > 0 And DegtxtLongitudeDeg.Text <> "0" Then
                    DegcboLongitudeEW.Text = "E"
                ElseIf LongitudeDeg < 0 And DegtxtLongitudeDeg.Text <> "0" Then
                    DegcboLongitudeEW.Text = "W"
                End If
                Dim LatitudeDeg As Double = RadToDeg(CDbl(RadtxtLatitudeRad.Text))
                DegtxtLatitudeDeg.Text = Math.Abs(Math.Round(LatitudeDeg, mDecimalDeg)).ToString
                If LatitudeDeg > 0 And DegtxtLatitudeDeg.Text <> "0" Then
                    DegcboLatitudeNS.Text = "N"
                ElseIf LatitudeDeg < 0 And DegtxtLatitudeDeg.Text <> "0" Then
                    DegcboLatitudeNS.Text = "S"
                End If
            Catch ex As Exception
                ' Any parse or conversion failure blanks just this tab, and the later blocks still
                ' run.
                BlankDeg()
            End Try
        End If
        If SelectedTab <> 1 Then
            'Decimal minutes
            Try
                ' RadToDmm returns sign, degrees and minutes separately. The degree is shown as an
                ' absolute value, and the direction comes from Sign.
                With RadToDmm(CDbl(RadtxtLongitudeRad.Text), mDecimalMin)
                    DMMtxtLongitudeDeg.Text = Math.Abs(.Degree).ToString
                    DMMtxtLongitudeMin.Text = Math.Round(.Minutes, mDecimalMin).ToString
                    ' Here the combo needs either degrees or minutes to be non-zero after
                    ' rounding, so a point such as 0 degrees 0.5 minutes still gets E or W.
                    If .Sign > 0 And (DMMtxtLongitudeDeg.Text <> "0" Or DMMtxtLongitudeMin.Text <> "0") Then
                        DMMcboLongitudeEW.Text = "E"
                    ElseIf .Sign < 0 And (DMMtxtLongitudeDeg.Text <> "0" Or DMMtxtLongitudeMin.Text <> "0") Then
                        DMMcboLongitudeEW.Text = "W"
                    End If
                End With
                With RadToDmm(CDbl(RadtxtLatitudeRad.Text), mDecimalMin)
                    DMMtxtLatitudeDeg.Text = Math.Abs(.Degree).ToString
                    DMMtxtLatitudeMin.Text = Math.Round(.Minutes, mDecimalMin).ToString
                    If .Sign > 0 And (DMMtxtLatitudeDeg.Text <> "0" Or DMMtxtLatitudeMin.Text <> "0") Then
                        DMMcboLatitudeNS.Text = "N"
                    ElseIf .Sign < 0 And (DMMtxtLatitudeDeg.Text <> "0" Or DMMtxtLatitudeMin.Text <> "0") Then
                        DMMcboLatitudeNS.Text = "S"
                    End If
                End With
            Catch ex As Exception
                BlankDMM()
            End Try
        End If
        If SelectedTab <> 2 Then
            'Degree minutes seconds
            Try
                ' DMS minutes are written without rounding; only seconds are rounded to
                ' mDecimalSec places.
                With RadToDms(CDbl(RadtxtLongitudeRad.Text), mDecimalSec)
                    DMStxtLongitudeDeg.Text = Math.Abs(.Degree).ToString
                    DMStxtLongitudeMin.Text = .Minutes.ToString
                    DMStxtLongitudeSec.Text = Math.Round(.Seconds, mDecimalSec).ToString
                    ' All three parts are checked, so a point within a rounded fraction of a
                    ' second of zero keeps the previous hemisphere.
                    If .Sign > 0 And (DMStxtLongitudeDeg.Text <> "0" Or DMStxtLongitudeMin.Text <> "0" Or DMStxtLongitudeSec.Text <> "0") Then
                        DMScboLongitudeEW.Text = "E"
                    ElseIf .Sign < 0 And (DMStxtLongitudeDeg.Text <> "0" Or DMStxtLongitudeMin.Text <> "0" Or DMStxtLongitudeSec.Text <> "0") Then
                        DMScboLongitudeEW.Text = "W"
                    End If
                End With
                With RadToDms(CDbl(RadtxtLatitudeRad.Text), mDecimalSec)
                    DMStxtLatitudeDeg.Text = Math.Abs(.Degree).ToString
                    DMStxtLatitudeMin.Text = .Minutes.ToString
                    DMStxtLatitudeSec.Text = Math.Round(.Seconds, mDecimalSec).ToString
                    If .Sign > 0 And (DMStxtLatitudeDeg.Text <> "0" Or DMStxtLatitudeMin.Text <> "0" Or DMStxtLatitudeSec.Text <> "0") Then
                        DMScboLatitudeNS.Text = "N"
                    ElseIf .Sign < 0 And (DMStxtLatitudeDeg.Text <> "0" Or DMStxtLatitudeMin.Text <> "0" Or DMStxtLatitudeSec.Text <> "0") Then
                        DMScboLatitudeNS.Text = "S"
                    End If
                End With
            Catch ex As Exception
                BlankDMS()
            End Try
        End If

        If SelectedTab <> 4 Then
            'UTM
            Try
                ' The UTM reference is produced on mDatumRif, and easting and northing are rounded
                ' to mDecimalMet places.
                With New GeoCoordRad(CDbl(RadtxtLongitudeRad.Text), CDbl(RadtxtLatitudeRad.Text), 0)
                    Dim GeoUTM As GeoCoordUTM = .ToGeoCoordUTM(mDatumRif)
                    UTMtxtEasting.Text = Math.Round(GeoUTM.X, mDecimalMet).ToString
                    UTMtxtNorthing.Text = Math.Round(GeoUTM.Y, mDecimalMet).ToString
                    ' Zone and hemisphere letter are written into the combos as text, the form
                    ' Case 4 reads back with CInt and CChar.
                    UTMcboZone.Text = GeoUTM.Zone.ToString
                    UTMcboNSZone.Text = GeoUTM.ZoneNS
                End With
            Catch ex As Exception
                BlankUTM()
            End Try
        End If

        If SelectedTab <> 5 Then
            'Geocentric
            Try
                With New GeoCoordRad(CDbl(RadtxtLongitudeRad.Text), CDbl(RadtxtLatitudeRad.Text), 0)
                    ' ECEF uses the same mDatumRif as Case 5, and each axis is rounded to
                    ' mDecimalMet places.
                    Dim GeoECEF As GeoCoordECEF = .ToGeoCoordECEF(mDatumRif)
                    ECEFtxtX.Text = Math.Round(GeoECEF.X, mDecimalMet).ToString
                    ECEFtxtY.Text = Math.Round(GeoECEF.Y, mDecimalMet).ToString
                    ECEFtxtZ.Text = Math.Round(GeoECEF.Z, mDecimalMet).ToString
                End With
            Catch ex As Exception
                BlankECEF()
            End Try
        End If

        If SelectedTab <> 6 Then
            Try
                With New GeoCoordRad(CDbl(RadtxtLongitudeRad.Text), CDbl(RadtxtLatitudeRad.Text), 0)
                    ' The OLC result supplies both the code and the place text, and if either step
                    ' throws, BlankOLC clears the tab.
                    Dim GeoOLC As GeoCoordOLC = .ToGeoCoordOLC(11)
                    OLCtxtCode.Text = GeoOLC.OpenLocationCode
                    OLCtxtPlace.Text = GeoOLC.Place
                End With
            Catch ex As Exception
                BlankOLC()
            End Try
        End If

        If SelectedTab <> 7 Then
            Try
                With New GeoCoordRad(CDbl(RadtxtLongitudeRad.Text), CDbl(RadtxtLatitudeRad.Text), 0)
                    Dim GeoRef As GeoCoordGeoRef = .ToGeoCoordGeoRef
                    ' A Nothing result clears the four fields directly; only an exception goes to
                    ' BlankGeoRef.
                    If IsNothing(GeoRef) Then
                        GeoReftxtQ15Deg.Text = ""
                        GeoReftxtQ1Deg.Text = ""
                        GeoReftxtLongitude.Text = ""
                        GeoReftxtLatitude.Text = ""
                    Else
                        GeoReftxtQ15Deg.Text = GeoRef.Q15Deg
                        GeoReftxtQ1Deg.Text = GeoRef.Q1Deg
                        ' Format with "0000" pads to four digits, so 42 is shown as 0042.
                        GeoReftxtLongitude.Text = Format(GeoRef.Longitude, "0000")
                        GeoReftxtLatitude.Text = Format(GeoRef.Latitude, "0000")
                    End If
                End With
            Catch ex As Exception
                BlankGeoRef()
            End Try
        End If

        If SelectedTab <> 8 Then
            Try
                With New GeoCoordRad(CDbl(RadtxtLongitudeRad.Text), CDbl(RadtxtLatitudeRad.Text), 0)
                    Dim GeoUSNG As GeoCoordUSNG = .ToGeoCoordUSNG(mDatumRif)
                    ' Same Nothing handling as GeoRef. X and Y are padded to five digits, so 1234
                    ' becomes 01234.
                    If IsNothing(GeoUSNG) Then
                        USNGtxtZone.Text = ""
                        USNGtxtSQ100000.Text = ""
                        USNGtxtX.Text = ""
                        USNGtxtY.Text = ""
                    Else
                        USNGtxtZone.Text = GeoUSNG.Zone
                        USNGtxtSQ100000.Text = GeoUSNG.SQ100000
                        USNGtxtX.Text = Format(GeoUSNG.X, "00000")
                        USNGtxtY.Text = Format(GeoUSNG.Y, "00000")
                    End If
                End With
            Catch ex As Exception
                BlankUSNG()
            End Try
        End If

        If SelectedTab <> 9 Then
            Try
                With New GeoCoordRad(CDbl(RadtxtLongitudeRad.Text), CDbl(RadtxtLatitudeRad.Text), 0)
                    ' MGRS mirrors USNG, including its Nothing case and five-digit padding, and is
                    ' produced on mDatumRif.
                    Dim GeoMGRS As GeoCoordMGRS = .ToGeoCoordMGRS(mDatumRif)
                    If IsNothing(GeoMGRS) Then
                        MGRStxtZone.Text = ""
                        MGRStxtSQ100000.Text = ""
                        MGRStxtX.Text = ""
                        MGRStxtY.Text = ""
                    Else
                        MGRStxtZone.Text = GeoMGRS.Zone
                        MGRStxtSQ100000.Text = GeoMGRS.SQ100000
                        MGRStxtX.Text = Format(GeoMGRS.X, "00000")
                        MGRStxtY.Text = Format(GeoMGRS.Y, "00000")
                    End If
                End With
            Catch ex As Exception
                BlankMGRS()
            End Try
        End If

        If SelectedTab <> 10 Then
            Try
                ' The point is shifted from mDatumRif to mDatumStd before ToGeoCoordBNG, which
                ' takes no datum; Case 10 performs the opposite shift.
                With ConvDatum(New GeoCoordRad(CDbl(RadtxtLongitudeRad.Text), CDbl(RadtxtLatitudeRad.Text), 0), mDatumRif, mDatumStd)
                    Dim GeoBNG As GeoCoordBNG = .ToGeoCoordBNG
                    If IsNothing(GeoBNG) Then
                        BNGtxtZone.Text = ""
                        BNGtxtX.Text = ""
                        BNGtxtY.Text = ""
                    Else
                        BNGtxtZone.Text = GeoBNG.Zone
                        BNGtxtX.Text = Format(GeoBNG.X, "00000")
                        BNGtxtY.Text = Format(GeoBNG.Y, "00000")
                    End If
                End With
            Catch ex As Exception
                BlankBNG()
            End Try
        End If

        If SelectedTab <> 11 Then
            Try
                ' Same shift to mDatumStd as BNG before building the IG reference, with the same
                ' Nothing handling and padding.
                With ConvDatum(New GeoCoordRad(CDbl(RadtxtLongitudeRad.Text), CDbl(RadtxtLatitudeRad.Text), 0), mDatumRif, mDatumStd)
                    Dim GeoIG As GeoCoordIG = .ToGeoCoordIG
                    If IsNothing(GeoIG) Then
                        IGtxtZone.Text = ""
                        IGtxtX.Text = ""
                        IGtxtY.Text = ""
                    Else
                        IGtxtZone.Text = GeoIG.Zone
                        IGtxtX.Text = Format(GeoIG.X, "00000")
                        IGtxtY.Text = Format(GeoIG.Y, "00000")
                    End If
                End With
            Catch ex As Exception
                BlankIG()
            End Try
        End If

        'Meters
        If SelectedTab <> 12 AndAlso Not IsNothing(mDatumMet) AndAlso mDatumMet.pidDatumSpecified AndAlso Not IsNothing(mProjectionMet) AndAlso mProjectionMet.pidProjectionSpecified Then
            Try
                ' Runs only when both mDatumMet and mProjectionMet exist and their pid flags are
                ' set; otherwise the metric fields keep their old text. Easting and northing are
                ' rounded to mDecimalMet places.
                With ConvDatum(New GeoCoordRad(CDbl(RadtxtLongitudeRad.Text), CDbl(RadtxtLatitudeRad.Text), 0), mDatumRif, mDatumMet).ProjectionForward(mDatumMet, mProjectionMet)
                    MetrictxtEasting.Text = Math.Round(.X, mDecimalMet).ToString
                    MetrictxtNorthing.Text = Math.Round(.Y, mDecimalMet).ToString
                End With
            Catch Ex As Exception
                BlankMetric()
            End Try
        End If

        ' The radian boxes are rounded last because every block above parsed them at full
        ' precision; rounding earlier would feed the rounded value into all other notations. This
        ' step runs even when radians were the source, and outside any Try.
        RadtxtLongitudeRad.Text = Math.Round(CDbl(RadtxtLongitudeRad.Text), mDecimalRad).ToString
        RadtxtLatitudeRad.Text = Math.Round(CDbl(RadtxtLatitudeRad.Text), mDecimalRad).ToString


    End Sub

#End Region


End Class
