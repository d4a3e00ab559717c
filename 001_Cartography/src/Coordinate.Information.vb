' Builds a plain-text, multi-line description of the geodetic datum and map projection for
' whichever coordinate tab is selected, so the user can see which reference system the displayed
' coordinates use. The tab value decides where the data comes from. UTM and any unlisted tab use
' the reference datum passed in. BNG and IG look up fixed datums in App.gDatums by class
' constants. Metric uses the passed metric datum and projection. Each section is a header line
' followed by detail lines indented with five spaces, and projection parameters are added
' selectively according to the projection id.
Imports System.Device.Location
Imports System.Net.Http
Imports Newtonsoft.Json.Linq

Partial Public Class Coordinate
    Inherits System.Windows.Forms.UserControl

#Region "Dichiarazioni"

#End Region

#Region "Routines"

    ''' <summary>
    ''' Only the arguments relevant to SelectedTab are read; for BNG and IG every datum and
    ''' projection argument is ignored. The result is assembled by repeated concatenation and can be
    ''' an empty string, for example in the Metric case when both objects are Nothing or
    ''' unspecified.
    ''' </summary>
    Private Function GetCoordInformation(SelectedTab As Integer, lDatumRif As XsdDatums.datumType,
                                         lDatumMet As XsdDatums.datumType, lProjectionMet As XsdMap.projectionType) _
        As String

        ' Five spaces are prefixed to every detail line so that it appears nested under its
        ' section header.
        Dim lOffsetSpace As String = "     "
        Dim lInfo As String = ""
        Dim lDatumBNG As XsdDatums.datumType
        Dim lDatumIG As XsdDatums.datumType

        Select Case SelectedTab

            Case TabCoordinate.UTM

                ' The datum block needs the object to exist and pidDatumSpecified to be True. If
                ' either check fails, the block is skipped, but the UTM projection lines below are
                ' still appended, so the text then starts with an empty line.
                If Not IsNothing(lDatumRif) Then
                    If lDatumRif.pidDatumSpecified Then
                        lInfo = lInfo & My.Resources.Messages.CoordDatum & vbNewLine
                        lInfo = lInfo & lOffsetSpace & My.Resources.Messages.MapName & ": " & lDatumRif.idDatum.ToString &
                                " - " & lDatumRif.name & vbNewLine
                        lInfo = lInfo & lOffsetSpace & My.Resources.Messages.MapPrimeMeridian & ": " &
                                lDatumRif.idPrimeMeridian.ToString & " - " & lDatumRif.primeMeridian &
                                " (" & lDatumRif.greenwichLon.ToString & "°)" & vbNewLine
                        lInfo = lInfo & lOffsetSpace & My.Resources.Messages.MapEllipsoid & ": " &
                                lDatumRif.idEllipsoid.ToString & " - " & lDatumRif.ellipsoid & vbNewLine
                        lInfo = lInfo & lOffsetSpace & My.Resources.Messages.UnitOfMeasure & ": " &
                                lDatumRif.idUnit.ToString & " - " & lDatumRif.unit & vbNewLine
                    End If
                End If

                ' This blank line is always appended in the UTM case, even when no datum block
                ' precedes it.
                lInfo = lInfo & vbNewLine
                lInfo = lInfo & My.Resources.Messages.Projection & vbNewLine
                ' The projection name here is a literal and is not taken from My.Resources, so it
                ' is not localized like the labels.
                lInfo = lInfo & lOffsetSpace & My.Resources.Messages.MapProjection & ": Universal Transverse Mercator" &
                        vbNewLine

            Case TabCoordinate.BNG

                ' The datum is resolved from the global datum list by the fixed id
                ' Coordinate.cIdDatumBNG on every call, so this section never reflects the
                ' caller's datum arguments.
                lDatumBNG = FunctionsXml.GetDatumById(App.gDatums, Coordinate.cIdDatumBNG)

                lInfo = lInfo & My.Resources.Messages.CoordDatum & vbNewLine
                lInfo = lInfo & lOffsetSpace & My.Resources.Messages.MapName & ": " & lDatumBNG.idDatum.ToString & " - " &
                        lDatumBNG.name & vbNewLine
                lInfo = lInfo & lOffsetSpace & My.Resources.Messages.MapPrimeMeridian & ": " &
                        lDatumBNG.idPrimeMeridian.ToString & " - " & lDatumBNG.primeMeridian & " (" &
                        lDatumBNG.greenwichLon.ToString & "°)" & vbNewLine
                lInfo = lInfo & lOffsetSpace & My.Resources.Messages.MapEllipsoid & ": " & lDatumBNG.idEllipsoid.ToString &
                        " - " & lDatumBNG.ellipsoid & vbNewLine
                lInfo = lInfo & lOffsetSpace & My.Resources.Messages.UnitOfMeasure & ": " & lDatumBNG.idUnit.ToString &
                        " - " &
                        lDatumBNG.unit & vbNewLine

                lInfo = lInfo & vbNewLine
                lInfo = lInfo & My.Resources.Messages.Projection & vbNewLine
                lInfo = lInfo & lOffsetSpace & My.Resources.Messages.MapProjection & ": British National Grid" &
                        vbNewLine

            Case TabCoordinate.IG

                ' As for BNG, the datum comes from App.gDatums by the constant
                ' Coordinate.cIdDatumIG, and the projection name that follows is a fixed literal.
                lDatumIG = FunctionsXml.GetDatumById(App.gDatums, Coordinate.cIdDatumIG)

                lInfo = lInfo & My.Resources.Messages.CoordDatum & vbNewLine
                lInfo = lInfo & lOffsetSpace & My.Resources.Messages.MapName & ": " & lDatumIG.idDatum.ToString & " - " &
                        lDatumIG.name & vbNewLine
                lInfo = lInfo & lOffsetSpace & My.Resources.Messages.MapPrimeMeridian & ": " &
                        lDatumIG.idPrimeMeridian.ToString & " - " & lDatumIG.primeMeridian & " (" &
                        lDatumIG.greenwichLon.ToString & "°)" & vbNewLine
                lInfo = lInfo & lOffsetSpace & My.Resources.Messages.MapEllipsoid & ": " & lDatumIG.idEllipsoid.ToString &
                        " - " & lDatumIG.ellipsoid & vbNewLine
                lInfo = lInfo & lOffsetSpace & My.Resources.Messages.UnitOfMeasure & ": " & lDatumIG.idUnit.ToString &
                        " - " &
                        lDatumIG.unit & vbNewLine

                lInfo = lInfo & vbNewLine
                lInfo = lInfo & My.Resources.Messages.Projection & vbNewLine
                lInfo = lInfo & lOffsetSpace & My.Resources.Messages.MapProjection & ": Irish Grid" & vbNewLine

            Case TabCoordinate.Metric

                ' The metric datum block follows the same existence and pidDatumSpecified rule as
                ' the UTM case, but it uses lDatumMet.
                If Not IsNothing(lDatumMet) Then
                    If lDatumMet.pidDatumSpecified Then
                        lInfo = lInfo & My.Resources.Messages.CoordDatum & vbNewLine
                        lInfo = lInfo & lOffsetSpace & My.Resources.Messages.MapName & ": " & lDatumMet.idDatum.ToString &
                                " - " & lDatumMet.name & vbNewLine
                        lInfo = lInfo & lOffsetSpace & My.Resources.Messages.MapPrimeMeridian & ": " &
                                lDatumMet.idPrimeMeridian.ToString & " - " & lDatumMet.primeMeridian & " (" &
                                lDatumMet.greenwichLon.ToString & "°)" & vbNewLine
                        lInfo = lInfo & lOffsetSpace & My.Resources.Messages.MapEllipsoid & ": " &
                                lDatumMet.idEllipsoid.ToString & " - " & lDatumMet.ellipsoid & vbNewLine
                        lInfo = lInfo & lOffsetSpace & My.Resources.Messages.UnitOfMeasure & ": " &
                                lDatumMet.idUnit.ToString & " - " & lDatumMet.unit & vbNewLine
                    End If
                End If

                ' The projection block is guarded independently of the datum block. A projection
                ' can therefore appear without a datum, and in that case the text begins with a
                ' blank line.
                If Not IsNothing(lProjectionMet) Then
                    If lProjectionMet.pidProjectionSpecified Then
                        lInfo = lInfo & vbNewLine
                        lInfo = lInfo & My.Resources.Messages.Projection & vbNewLine
                        lInfo = lInfo & lOffsetSpace & My.Resources.Messages.MapProjection & ": " &
                                lProjectionMet.idProjection.ToString &
                                " - " & lProjectionMet.name & vbNewLine
                        ' Projection parameters are formatted with App.gAppUSCultureInfo, unlike
                        ' greenwichLon in the datum lines, which uses plain ToString and so
                        ' follows the current culture.
                        lInfo = lInfo & lOffsetSpace & My.Resources.Messages.MapCenterLon & ": " &
                                lProjectionMet.centerLon.ToString(App.gAppUSCultureInfo) & lOffsetSpace &
                                My.Resources.Messages.MapCenterLat & ": " &
                                lProjectionMet.centerLat.ToString(App.gAppUSCultureInfo) & vbNewLine
                        ' The " m." suffix is fixed text and is added whatever unit idUnit reports
                        ' on the next line.
                        lInfo = lInfo & lOffsetSpace & My.Resources.Messages.MapFalseEast & ": " &
                                lProjectionMet.falseEasting.ToString(App.gAppUSCultureInfo) & " m." & lOffsetSpace &
                                My.Resources.Messages.MapFalseNorth & ": " &
                                lProjectionMet.falseNorthing.ToString(App.gAppUSCultureInfo) & " m." & vbNewLine
                        lInfo = lInfo & lOffsetSpace & My.Resources.Messages.UnitOfMeasure & ": " &
                                lProjectionMet.idUnit.ToString & " - " & lProjectionMet.unit & vbNewLine

                        ' The four Select Case blocks are independent, so one projection id can
                        ' add several optional lines. For example, 9812 matches both the scale
                        ' pair and the azimuth/bearing blocks, and 9822 matches both the scale
                        ' pair and the standard-parallel blocks. Any id not listed in any block
                        ' gets only the common lines above.
                        Select Case lProjectionMet.idProjection

                            Case 9801, 9802, 9812, 9815, 9822
                                lInfo = lInfo & lOffsetSpace & My.Resources.Messages.MapScaleX & ": " &
                                        lProjectionMet.scaleX.ToString(App.gAppUSCultureInfo) & lOffsetSpace &
                                        My.Resources.Messages.MapScaleY & ": " &
                                        lProjectionMet.scaleY.ToString(App.gAppUSCultureInfo) & vbNewLine

                        End Select

                        Select Case lProjectionMet.idProjection

                            ' For these ids a single scale value is shown, and it is read from
                            ' scaleY; scaleX is not printed.
                            Case 9806, 9807
                                lInfo = lInfo & lOffsetSpace & My.Resources.Messages.MapScale & ": " &
                                        lProjectionMet.scaleY.ToString(App.gAppUSCultureInfo) & vbNewLine

                        End Select

                        Select Case lProjectionMet.idProjection

                            ' Azimuth and bearing are printed together on one line, separated by
                            ' the indentation string.
                            Case 9812, 9815
                                lInfo = lInfo & lOffsetSpace & My.Resources.Messages.MapCenterLineAzimuth & ": " &
                                        lProjectionMet.centerLineAzimuth.ToString(App.gAppUSCultureInfo) &
                                        lOffsetSpace & My.Resources.Messages.MapCenterLineBearing & ": " &
                                        lProjectionMet.centerLineBearing.ToString(App.gAppUSCultureInfo) & vbNewLine

                        End Select

                        Select Case lProjectionMet.idProjection

                            ' 9802 and 9822 add both standard parallels on one line, after the
                            ' scale pair they already received above.
                            Case 9802, 9822
                                lInfo = lInfo & lOffsetSpace & My.Resources.Messages.MapFirstStdLat & ": " &
                                        lProjectionMet.firstStdLat.ToString(App.gAppUSCultureInfo) & lOffsetSpace &
                                        My.Resources.Messages.MapSecondStdLat & ": " &
                                        lProjectionMet.secondStdLat.ToString(App.gAppUSCultureInfo) & vbNewLine

                        End Select

                    End If
                End If

            ' Any tab value other than the four listed produces only the reference-datum block,
            ' with no projection section, and an empty string when the datum is Nothing or
            ' unspecified.
            Case Else

                If Not IsNothing(lDatumRif) Then
                    If lDatumRif.pidDatumSpecified Then
                        lInfo = lInfo & My.Resources.Messages.CoordDatum & vbNewLine
                        lInfo = lInfo & lOffsetSpace & My.Resources.Messages.MapName & ": " & lDatumRif.idDatum.ToString &
                                " - " & lDatumRif.name & vbNewLine
                        lInfo = lInfo & lOffsetSpace & My.Resources.Messages.MapPrimeMeridian & ": " &
                                lDatumRif.idPrimeMeridian.ToString & " - " & lDatumRif.primeMeridian &
                                " (" & lDatumRif.greenwichLon.ToString & "°)" & vbNewLine
                        lInfo = lInfo & lOffsetSpace & My.Resources.Messages.MapEllipsoid & ": " &
                                lDatumRif.idEllipsoid.ToString & " - " & lDatumRif.ellipsoid & vbNewLine
                        lInfo = lInfo & lOffsetSpace & My.Resources.Messages.UnitOfMeasure & ": " &
                                lDatumRif.idUnit.ToString & " - " & lDatumRif.unit & vbNewLine
                    End If
                End If

        End Select

        ' The string ends with a newline whenever any line was written, because every line
        ' appended above is terminated with vbNewLine.
        Return lInfo

    End Function

#End Region

End Class
