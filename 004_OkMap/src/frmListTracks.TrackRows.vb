' Converts tracks between the form's Dataset11 tables and GPX track objects. ImpostaTraccia builds
' a trkType from one Tracks row and the TracksPoints rows that share its IndexTrk, turning radians
' into degrees, applying the App scale and offset factors, and grouping points into segments by
' SegmentNumber. AddToDataSet works the other way: it takes a fresh IndexTrk from GetPrimarykey
' and passes the track, then each point with its zero-based segment and point position, to
' CaricaTrk and CaricaTrkPnt. In all three methods any exception goes to App.FatalError and End
' stops the program, so callers never receive a partial result.
Imports Cartography
Imports Cartography.Shapefile
Imports Cartography.PointShapefile
Imports Cartography.PolylineShapefile
Imports Cartography.XsdGpx

Imports WeifenLuo.WinFormsUI.Docking
Imports System.ComponentModel

Partial Friend Class frmListTracks
    Inherits DockContent

#Region " Windows Form Designer generated code "

#End Region

#Region "Private Function ImpostaTraccia(ByVal dRowTrk As DataRow) As trkType"

    ' Imposta i parametri di traccia a 
    ' partire da una dataRow di gridView
    Private Function ImpostaTraccia( _
            ByVal dRowTrk As System.Data.DataRow) As trkType

        ' A missing column or a failed cast anywhere below ends the program, so the function
        ' either returns a full track or does not return at all.
        Try

            Dim pTrk As New trkType
            ' pFont is assigned only when FontFamily holds a value.
            Dim pFont As Font

            ' Carica dati generici
            If Not IsDBNull(dRowTrk.Item("Name")) Then
                ' Each optional column is copied only when it is not DBNull, so a null cell leaves
                ' the trkType field as the new object has it.
                pTrk.name = CType(dRowTrk.Item("Name"), String)
            End If
            If Not IsDBNull(dRowTrk.Item("Comment")) Then
                pTrk.cmt = CType(dRowTrk.Item("Comment"), String)
            End If
            If Not IsDBNull(dRowTrk.Item("Description")) Then
                pTrk.desc = CType(dRowTrk.Item("Description"), String)
            End If
            If Not IsDBNull(dRowTrk.Item("Source")) Then
                pTrk.src = CType(dRowTrk.Item("Source"), String)
            End If
            If Not IsDBNull(dRowTrk.Item("Link")) Then
                ' The Link cell holds all links as one string, which App.DecodeGpxLinks turns back
                ' into the GPX link collection.
                pTrk.linkCollection = App.DecodeGpxLinks(CType(dRowTrk.Item("Link"), String))
            End If
            If Not IsDBNull(dRowTrk.Item("Type")) Then
                pTrk.type = CType(dRowTrk.Item("Type"), String)
            End If
            If Not IsDBNull(dRowTrk.Item("Number")) Then
                pTrk.number = CType(dRowTrk.Item("Number"), String)
            End If
            If Not IsDBNull(dRowTrk.Item("ShapeVis")) Then
                pTrk.extensions.trkoptions.shapevis = CType(dRowTrk.Item("ShapeVis"), Boolean)
            End If
            If Not IsDBNull(dRowTrk.Item("LabelVis")) Then
                pTrk.extensions.trkoptions.labelvis = CType(dRowTrk.Item("LabelVis"), Boolean)
            End If
            If Not IsDBNull(dRowTrk.Item("PositionVis")) Then
                pTrk.extensions.trkoptions.positionvis = CType(dRowTrk.Item("PositionVis"), Boolean)
            End If
            If Not IsDBNull(dRowTrk.Item("Activity")) Then
                pTrk.extensions.trkoptions.activity = CType(dRowTrk.Item("Activity"), String)
            End If
            If Not IsDBNull(dRowTrk.Item("ColoringAccordingTo")) Then
                pTrk.extensions.trkoptions.coloringAccordingTo = CType(dRowTrk.Item("ColoringAccordingTo"), String)
            End If
            If Not IsDBNull(dRowTrk.Item("ProxCircleVis")) Then
                pTrk.extensions.trkoptions.proxcirclevis = CType(dRowTrk.Item("ProxCircleVis"), Boolean)
            End If
            If Not IsDBNull(dRowTrk.Item("BandVis")) Then
                pTrk.extensions.trkoptions.bandvis = CType(dRowTrk.Item("BandVis"), Boolean)
            End If
            If Not IsDBNull(dRowTrk.Item("BearingLineVis")) Then
                pTrk.extensions.trkoptions.bearingvis = CType(dRowTrk.Item("BearingLineVis"), Boolean)
            End If
            If Not IsDBNull(dRowTrk.Item("Selected")) Then
                pTrk.extensions.trkoptions.selected = CType(dRowTrk.Item("Selected"), Boolean)
            End If

            ' Carica caratteristiche traccia
            If Not IsDBNull(dRowTrk.Item("Color")) AndAlso Not CType(dRowTrk.Item("Color"), String) = "" Then
                ' Colour cells hold a signed ARGB integer but are first cast to String for the
                ' empty test, so both "" and DBNull skip the field; a value is rebuilt with
                ' Color.FromArgb and stored in the form that Functions.ColorToRgb produces.
                pTrk.extensions.line.color = Functions.ColorToRgb(System.Drawing.Color.FromArgb(CType(dRowTrk.Item("Color"), Integer)))
            End If
            If Not IsDBNull(dRowTrk.Item("LWidth")) AndAlso Not CType(dRowTrk.Item("LWidth"), String) = "" Then
                ' Widths, opacities and metre sizes use the same null-or-empty test before being
                ' cast to Decimal.
                pTrk.extensions.line.width = CType(dRowTrk.Item("LWidth"), Decimal)
            End If
            If Not IsDBNull(dRowTrk.Item("ProxCircleColor")) AndAlso Not CType(dRowTrk.Item("ProxCircleColor"), String) = "" Then
                pTrk.extensions.trkoptions.proxCircle.fill.color = Functions.ColorToRgb(System.Drawing.Color.FromArgb(CType(dRowTrk.Item("ProxCircleColor"), Integer)))
            End If
            If Not IsDBNull(dRowTrk.Item("ProxCircleOpacity")) AndAlso Not CType(dRowTrk.Item("ProxCircleOpacity"), String) = "" Then
                pTrk.extensions.trkoptions.proxCircle.fill.opacity = CType(dRowTrk.Item("ProxCircleOpacity"), Decimal)
            End If
            If Not IsDBNull(dRowTrk.Item("ProxCircleWidthMeters")) AndAlso Not CType(dRowTrk.Item("ProxCircleWidthMeters"), String) = "" Then
                pTrk.extensions.trkoptions.proxCircle.widthMeters = CType(dRowTrk.Item("ProxCircleWidthMeters"), Decimal)
            End If
            If Not IsDBNull(dRowTrk.Item("BandColor")) AndAlso Not CType(dRowTrk.Item("BandColor"), String) = "" Then
                pTrk.extensions.trkoptions.band.fill.color = Functions.ColorToRgb(System.Drawing.Color.FromArgb(CType(dRowTrk.Item("BandColor"), Integer)))
            End If
            If Not IsDBNull(dRowTrk.Item("BandOpacity")) AndAlso Not CType(dRowTrk.Item("BandOpacity"), String) = "" Then
                pTrk.extensions.trkoptions.band.fill.opacity = CType(dRowTrk.Item("BandOpacity"), Decimal)
            End If
            If Not IsDBNull(dRowTrk.Item("BandWidthMeters")) AndAlso Not CType(dRowTrk.Item("BandWidthMeters"), String) = "" Then
                pTrk.extensions.trkoptions.band.widthMeters = CType(dRowTrk.Item("BandWidthMeters"), Decimal)
            End If
            If Not IsDBNull(dRowTrk.Item("BearingLineColor")) AndAlso Not CType(dRowTrk.Item("BearingLineColor"), String) = "" Then
                pTrk.extensions.trkoptions.bearing.line.color = Functions.ColorToRgb(System.Drawing.Color.FromArgb(CType(dRowTrk.Item("BearingLineColor"), Integer)))
            End If
            If Not IsDBNull(dRowTrk.Item("BearingLineWidth")) AndAlso Not CType(dRowTrk.Item("BearingLineWidth"), String) = "" Then
                pTrk.extensions.trkoptions.bearing.line.width = CType(dRowTrk.Item("BearingLineWidth"), Decimal)
            End If
            If Not IsDBNull(dRowTrk.Item("FontFamily")) Then
                ' Only FontFamily is tested, so FontSize, FontBold and FontItalic must be filled
                ' whenever it is. The two flags are ORed, so both true gives Bold Or Italic and
                ' both false gives Regular.
                pFont = New Font(CType(dRowTrk.Item("FontFamily"), String), CType(dRowTrk.Item("FontSize"), Single), CType(CInt(IIf(CType(dRowTrk.Item("FontBold"), Boolean), FontStyle.Bold, FontStyle.Regular)) Or CInt(IIf(CType(dRowTrk.Item("FontItalic"), Boolean), FontStyle.Italic, FontStyle.Regular)), FontStyle))
                pTrk.extensions.text.font = Functions.FontToGpxStyle(pFont)
            End If
            If Not IsDBNull(dRowTrk.Item("FontColor")) AndAlso Not CType(dRowTrk.Item("FontColor"), String) = "" Then
                pTrk.extensions.text.color = Functions.ColorToRgb(System.Drawing.Color.FromArgb(CType(dRowTrk.Item("FontColor"), Integer)))
            End If


            ' Carica punti
            For Each row As DataRow In Dataset11.TracksPoints.Select("IndexTrk = " & dRowTrk.Item("IndexTrk").ToString, "IndexTrk, SegmentNumber, PointNumber")

                ' The Select filters TracksPoints on this track's IndexTrk and sorts by
                ' SegmentNumber and then PointNumber, so points arrive grouped by segment and in
                ' drawing order.
                Dim pPnt As New wptType

                ' Carica dati generici punto
                If Not IsDBNull(row.Item("Name")) Then
                    pPnt.name = CType(row.Item("Name"), String)
                End If
                If Not IsDBNull(row.Item("Comment")) Then
                    pPnt.cmt = CType(row.Item("Comment"), String)
                End If
                If Not IsDBNull(row.Item("Description")) Then
                    pPnt.desc = CType(row.Item("Description"), String)
                End If
                If Not IsDBNull(row.Item("Source")) Then
                    pPnt.src = CType(row.Item("Source"), String)
                End If
                If Not IsDBNull(row.Item("Link")) Then
                    pPnt.linkCollection = App.DecodeGpxLinks(CType(row.Item("Link"), String))
                End If
                If Not IsDBNull(row.Item("Symbol")) Then
                    pPnt.sym = CType(row.Item("Symbol"), String)
                End If
                If Not IsDBNull(row.Item("Type")) Then
                    pPnt.type = CType(row.Item("Type"), String)
                End If
                ' Coordinates are stored in radians and have no DBNull check, so every point row
                ' must have both; they become GPX degrees as Decimal.
                pPnt.lon = CType(Functions.RadToDeg(CType(row.Item("LongitudeRad"), Double)), Decimal)
                pPnt.lat = CType(Functions.RadToDeg(CType(row.Item("LatitudeRad"), Double)), Decimal)
                If Not IsDBNull(row.Item("Elevation")) Then
                    ' Elevation and, further down, Depth are both multiplied by
                    ' App.gElevationScale, which converts the grid's unit into the one written to
                    ' GPX.
                    pPnt.ele = CType(row.Item("Elevation"), Decimal) * CDec(App.gElevationScale)          'm
                End If
                If Not IsDBNull(row.Item("Datetime")) Then
                    ' The stored Datetime is treated as local time; ToUniversalTime also treats a
                    ' value of Unspecified kind as local.
                    pPnt.time = CType(row.Item("Datetime"), Date).ToUniversalTime              'UTC
                End If
                If Not IsDBNull(row.Item("MagVar")) Then
                    pPnt.magvar = CType(row.Item("MagVar"), Decimal)          'deg
                End If
                If Not IsDBNull(row.Item("GeoidHeight")) Then
                    pPnt.geoidheight = CType(row.Item("GeoidHeight"), Decimal)       'm
                End If
                If Not IsDBNull(row.Item("Fix")) Then
                    ' The cell value is cast straight to the fixType enum, so it must hold one of
                    ' that enum's underlying values.
                    pPnt.fix = CType(row.Item("Fix"), fixType)
                End If
                If Not IsDBNull(row.Item("Sat")) Then
                    pPnt.sat = CType(row.Item("Sat"), String)
                End If
                If Not IsDBNull(row.Item("VDop")) Then
                    pPnt.vdop = CType(row.Item("VDop"), Decimal)
                End If
                If Not IsDBNull(row.Item("HDop")) Then
                    pPnt.hdop = CType(row.Item("HDop"), Decimal)
                End If
                If Not IsDBNull(row.Item("PDop")) Then
                    pPnt.pdop = CType(row.Item("PDop"), Decimal)
                End If
                If Not IsDBNull(row.Item("AgeofDgpsData")) Then
                    pPnt.ageofdgpsdata = CType(row.Item("AgeofDgpsData"), Decimal)      's
                End If
                If Not IsDBNull(row.Item("DgpsId")) Then
                    pPnt.dgpsid = CType(row.Item("DgpsId"), String)      'code
                End If
                If Not IsDBNull(row.Item("Selected")) Then
                    pPnt.extensions.wptoptions.selected = CType(row.Item("Selected"), Boolean)
                End If

                'Temperature, Depth, Bearing, Course, Speed
                If Not IsDBNull(row.Item("ATemp")) Then
                    ' The offset is subtracted before scaling; with an offset of 32 and a scale of
                    ' 0.5, a stored 50 becomes (50 - 32) * 0.5 = 9.
                    pPnt.extensions.TrackPointExtension.atemp = (CType(row.Item("ATemp"), Double) - App.gTemperatureOffset) * App.gTemperatureScale
                End If
                If Not IsDBNull(row.Item("WTemp")) Then
                    pPnt.extensions.TrackPointExtension.wtemp = (CType(row.Item("WTemp"), Double) - App.gTemperatureOffset) * App.gTemperatureScale
                End If
                If Not IsDBNull(row.Item("Depth")) Then
                    pPnt.extensions.TrackPointExtension.depth = CType(row.Item("Depth"), Double) * App.gElevationScale
                End If
                If Not IsDBNull(row.Item("HR")) Then
                    ' HR and Cad are cast to Byte, so a value outside 0 to 255 overflows and
                    ' reaches FatalError.
                    pPnt.extensions.TrackPointExtension.hr = CType(row.Item("HR"), Byte)
                End If
                If Not IsDBNull(row.Item("Cad")) Then
                    pPnt.extensions.TrackPointExtension.cad = CType(row.Item("Cad"), Byte)
                End If
                If Not IsDBNull(row.Item("Speed")) Then
                    ' The stored speed is multiplied by gSpeedScale and then divided by 3600; with
                    ' a scale of 1000, a stored 36 gives 36 * 1000 / 3600 = 10, which is km/h
                    ' turned into m/s.
                    pPnt.extensions.TrackPointExtension.speed = CType(row.Item("Speed"), Double) * App.gSpeedScale / 3600
                End If
                If Not IsDBNull(row.Item("Course")) Then
                    ' The scale is applied to the radian value before it is converted; with a
                    ' scale of 1, a stored 1.5708 gives about 90 degrees.
                    pPnt.extensions.TrackPointExtension.course = CType(Functions.RadToDeg(CType(row.Item("Course"), Decimal) * App.gCourseScale), Decimal)
                End If
                If Not IsDBNull(row.Item("Bearing")) Then
                    pPnt.extensions.TrackPointExtension.bearing = CType(Functions.RadToDeg(CType(row.Item("Bearing"), Decimal) * App.gCourseScale), Decimal)
                End If

                ' SegmentNumber is one-based, so segment 1 maps to index 0 in trksegCollection.
                Dim pIndexSeg As Integer = CType(row.Item("SegmentNumber"), Integer) - 1
                ' A segment is appended only when the index passes the last one, which relies on
                ' the sort and on numbers running 1, 2, 3 without gaps. A jump from 1 to 3 adds a
                ' single segment, so index 2 is out of range on the next line and the run ends in
                ' FatalError.
                If pIndexSeg > pTrk.trksegCollection.Count - 1 Then
                    Dim pTrkSeg As New trksegType
                    pTrk.trksegCollection.Add(pTrkSeg)
                End If
                pTrk.trksegCollection(pIndexSeg).trkptCollection.Add(pPnt)

            Next

            ' A track with no point rows comes back with an empty segment collection.
            Return pTrk

        Catch ex As Exception
            ' FatalError reports the exception and End then stops the process.
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Function

#End Region
#Region "Private Sub AddToDataSet"

    ''' <summary>
    ''' Inserts a whole trkType into Dataset11 under a new IndexTrk.
    ''' </summary>
    Private Sub AddToDataSet(ByVal trk As trkType)

        Try
            ' The key is computed once, before any row is added, so the track row and all of its
            ' point rows share it.
            Dim pIndexTrk As Integer = Me.GetPrimarykey(Me.Dataset11.Tracks, "IndexTrk")

            ' The track row is written before its points. The loops hand CaricaTrkPnt the
            ' zero-based positions n1 and n2 of each point, segment by segment.
            CaricaTrk(trk, -1, pIndexTrk)
            For n1 As Integer = 0 To trk.trksegCollection.Count - 1
                For n2 As Integer = 0 To trk.trksegCollection(n1).trkptCollection.Count - 1
                    Dim pnt As wptType = trk.trksegCollection(n1).trkptCollection(n2)
                    ' A segment with no points adds no rows, so an empty segment in the middle
                    ' leaves no trace in the dataset.
                    CaricaTrkPnt(pnt, -1, pIndexTrk, n1, n2)
                Next
            Next

        Catch ex As Exception
            ' Rows already written before a failure are not removed, because the program stops
            ' here.
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Returns one more than the largest value of the given integer column, counting deleted rows
    ''' that have not been accepted, so a key freed by a pending deletion is never handed out again.
    ''' An empty table gives 0; keys 0, 1 and 4 with 4 deleted give 5.
    ''' </summary>
    Private Function GetPrimarykey(ByVal dataView As DataTable, ByVal [field] As String) As Integer

        Try
            If dataView.Rows.Count = 0 Then
                Return 0 'first primarykey
            Else
                Dim primarykey As Integer = 0
                ' The empty filter selects every row, and the state flags include Deleted rows,
                ' which a plain Select would leave out.
                For Each d As DataRow In dataView.Select("", [field], DataViewRowState.Unchanged Or DataViewRowState.Added Or DataViewRowState.Deleted Or DataViewRowState.ModifiedCurrent)
                    ' Reading the current version of a deleted row throws
                    ' DeletedRowInaccessibleException, so deleted rows are read through their
                    ' Original version.
                    If d.RowState <> DataRowState.Deleted Then
                        primarykey = Math.Max(primarykey, Convert.ToInt32(d.Item([field])))
                    Else
                        primarykey = Math.Max(primarykey, Convert.ToInt32(d.Item([field], DataRowVersion.Original)))
                    End If
                Next
                ' The maximum starts at 0, so a table holding only key 0, or only negative keys,
                ' also returns 1.
                Return primarykey + 1
            End If

        Catch ex As Exception
            ' Fails if a key cell holds DBNull or a value that cannot convert to Int32, and the
            ' program stops.
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Function

End Class
