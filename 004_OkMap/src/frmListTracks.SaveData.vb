' Rebuilds the track list of the current GPX file from the form's Tracks and TracksPoints tables.
' SalvaDati commits pending dataset edits, makes sure a GPX file entry exists, empties the current
' file's tracks, then turns each Tracks row into a track whose segments come from its TracksPoints
' rows. Values held in display units are turned back with scale factors from App and
' mShortDistanceScale, and angles held in radians become degrees. The GPX bounds are recomputed
' last. Any exception is reported as fatal and the program ends.
Imports WinForm
Imports Cartography
Imports WeifenLuo.WinFormsUI.Docking

Partial Friend Class frmListTracks

    Inherits DockContent

    'ShortDistance scalino per i dati di ingombro
#Region "Save"
    ''' <summary>
    ''' Returns True on success; on an exception it does not return, because App.FatalError is
    ''' followed by End.
    ''' </summary>
    Public Function SalvaDati() As Boolean
        Try
            Me.Cursor = Cursors.WaitCursor
            mFlModGpx = True
            ' Committing edits resets every row state to Unchanged and drops deleted rows before
            ' the tables are read below.
            Dataset11.AcceptChanges()
            'Potrebbe non esistere
            If IsNothing(App.gGpxs.gpxFileCollection) OrElse App.gGpxs.gpxFileCollection.Count = 0 Then
                ' Adds one empty, unnamed GPX entry marked as modified and makes it current, so
                ' the indexing below has a file to write into.
                App.gGpxs.gpxFileCollection.Add()
                App.gGpxs.gpxFileCollection(0).gpxs = New XsdGpx.gpx
                App.gGpxs.gpxFileCollection(0).fileNameGpx = ""
                App.gGpxs.gpxFileCollection(0).flModGpx = True
                App.gGpxs.currentGpx = 0
            End If
            'Cancella tutte le tracce
            CType(mGpxs.gpxFileCollection(mGpxs.currentGpx).gpxs.trkCollection, ArrayList).RemoveRange(0, CType(mGpxs.gpxFileCollection(mGpxs.currentGpx).gpxs.trkCollection, ArrayList).Count)
            Dim drs() As DataRow
            'Scorre tutte le tracce
            drs = Dataset11.Tracks.Select()
            ' Each Tracks row becomes a brand-new trkType; because the track collection was just
            ' emptied, the saved tracks are exactly the rows returned by Select.
            For Each drr As DataRow In drs
                'recupera la traccia corrente
                Dim trk As New XsdGpx.trkType
                'Dati sulla traccia
                If Not IsDBNull(drr!Name) Then trk.name = drr!Name
                If Not IsDBNull(drr!Comment) Then trk.cmt = drr!Comment
                If Not IsDBNull(drr!Description) Then trk.desc = drr!Description
                If Not IsDBNull(drr!Source) Then trk.src = drr!Source
                If Not IsDBNull(drr!Link) Then
                    ' The Link column holds an encoded text that App.DecodeGpxLinks turns into the
                    ' link collection.
                    trk.linkCollection = App.DecodeGpxLinks(drr!Link)
                End If
                If Not IsDBNull(drr!Type) Then trk.type = drr!Type
                If Not IsDBNull(drr!Number) Then trk.number = drr!Number
                'Proprieta' del formato ampliato
                'Visibilita'
                If Not IsDBNull(drr!ShapeVis) Then trk.extensions.trkoptions.ShapeVis = drr!ShapeVis
                If Not IsDBNull(drr!LabelVis) Then trk.extensions.trkoptions.LabelVis = drr!LabelVis
                If Not IsDBNull(drr!PositionVis) Then trk.extensions.trkoptions.PositionVis = drr!PositionVis
                If Not IsDBNull(drr!ProxCircleVis) Then trk.extensions.trkoptions.ProxCircleVis = drr!ProxCircleVis
                If Not IsDBNull(drr!BandVis) Then trk.extensions.trkoptions.BandVis = drr!BandVis
                ' The BearingLineVis column feeds the BearingVis option.
                If Not IsDBNull(drr!BearingLineVis) Then trk.extensions.trkoptions.BearingVis = drr!BearingLineVis
                'Activity
                If Not IsDBNull(drr!Activity) Then trk.extensions.trkoptions.Activity = drr!Activity
                'ColoringAccordingTo
                If Not IsDBNull(drr!ColoringAccordingTo) Then trk.extensions.trkoptions.ColoringAccordingTo = drr!ColoringAccordingTo
                If Not IsDBNull(drr!Selected) Then trk.extensions.trkoptions.Selected = drr!Selected

                'Colore
                If Not IsDBNull(drr!Color) AndAlso CStr(drr!Color) <> "" Then
                    ' Color columns hold an ARGB integer; Color.FromArgb rebuilds the color and
                    ' ColorToRgb gives the GPX value. An empty string is skipped like a null.
                    trk.extensions.line.color = Cartography.Functions.ColorToRgb(Color.FromArgb(CInt(drr!Color)))
                End If
                'LWidth
                If Not IsDBNull(drr!LWidth) AndAlso CStr(drr!LWidth) <> "" Then trk.extensions.line.width = drr!LWidth
                'Pattern
                If Not IsDBNull(drr!LPattern) AndAlso CStr(drr!LPattern) <> "" Then trk.extensions.line.pattern = drr!LPattern

                'Prox Circle Color
                If Not IsDBNull(drr!ProxCircleColor) AndAlso CStr(drr!ProxCircleColor) <> "" Then
                    trk.extensions.trkoptions.ProxCircle.fill.color = Cartography.Functions.ColorToRgb(Color.FromArgb(CInt(drr!ProxCircleColor)))
                End If
                'Prox Circle Opacity
                If Not IsDBNull(drr!ProxCircleOpacity) AndAlso CStr(drr!ProxCircleOpacity) <> "" Then
                    trk.extensions.trkoptions.ProxCircle.fill.opacity = drr!ProxCircleOpacity
                End If
                'Prox Circle Metri Fascia 
                If Not IsDBNull(drr!ProxCircleWidthMeters) AndAlso CStr(drr!ProxCircleWidthMeters) <> "" Then
                    ' The width is stored in meters by multiplying the shown value by
                    ' mShortDistanceScale; e.g. 1.5 with a scale of 1000 gives 1500.
                    trk.extensions.trkoptions.ProxCircle.widthMeters = CDec(drr!ProxCircleWidthMeters) * CDec(mShortDistanceScale)
                End If
                'Band Color
                If Not IsDBNull(drr!BandColor) AndAlso CStr(drr!BandColor) <> "" Then
                    trk.extensions.trkoptions.Band.fill.color = Cartography.Functions.ColorToRgb(Color.FromArgb(CInt(drr!BandColor)))
                End If
                'Band Opacita'
                If Not IsDBNull(drr!BandOpacity) AndAlso CStr(drr!BandOpacity) <> "" Then
                    trk.extensions.trkoptions.Band.fill.opacity = drr!BandOpacity
                End If
                'Band Larghezza in metri
                If Not IsDBNull(drr!BandWidthMeters) AndAlso CStr(drr!BandWidthMeters) <> "" Then
                    ' Same conversion as the proximity circle: shown width times
                    ' mShortDistanceScale.
                    trk.extensions.trkoptions.Band.widthMeters = CDec(drr!BandWidthMeters) * CDec(mShortDistanceScale)
                End If
                'Bearing Color
                If Not IsDBNull(drr!BearingLineColor) AndAlso CStr(drr!BearingLineColor) <> "" Then
                    trk.extensions.trkoptions.Bearing.line.color = Cartography.Functions.ColorToRgb(Color.FromArgb(CInt(drr!BearingLineColor)))
                End If
                'Bearing Width
                If Not IsDBNull(drr!BearingLineWidth) AndAlso CStr(drr!BearingLineWidth) <> "" Then
                    trk.extensions.trkoptions.Bearing.line.width = drr!BearingLineWidth
                End If
                If Not IsDBNull(drr!EndPosBitmap) Then trk.extensions.trkoptions.EndPosBitmap = drr!EndPosBitmap


                'Font
                If Not IsDBNull(drr!FontFamily) Then
                    ' FontSize, FontBold and FontItalic are read without null checks, so they must
                    ' be set whenever FontFamily is; bold and italic are OR-ed, so both give style
                    ' 1 Or 2 = 3.
                    Dim ff As New Font(CStr(drr!FontFamily), CSng(drr!FontSize), CType(CType(IIf(drr!FontBold, FontStyle.Bold, FontStyle.Regular), Integer) Or
                                                                     CType(IIf(drr!FontItalic, FontStyle.Italic, FontStyle.Regular), Integer), FontStyle))
                    ' FontToGpxStyle turns the Font into the GPX text font value.
                    trk.extensions.text.font = Cartography.Functions.FontToGpxStyle(ff)
                End If

                'Font Color
                If Not IsDBNull(drr!FontColor) AndAlso CStr(drr!FontColor) <> "" Then
                    trk.extensions.text.color = Cartography.Functions.ColorToRgb(Color.FromArgb(CInt(drr!FontColor)))
                End If

                'Spostamento
                If IsDBNull(drr!TextShiftX) OrElse CStr(drr!TextShiftX) = "" Then
                    ' With no shift, 0 is stored and the Specified flag is cleared, so the shift
                    ' is written as absent rather than as 0.
                    trk.extensions.trkoptions.TextShiftX = 0
                    trk.extensions.trkoptions.ptextShiftXSpecified = False
                Else
                    trk.extensions.trkoptions.TextShiftX = CInt(drr!TextShiftX)
                End If
                If IsDBNull(drr!textShiftY) OrElse CStr(drr!textShiftY) = "" Then
                    ' Same absent handling as TextShiftX, for the vertical shift.
                    trk.extensions.trkoptions.textShiftY = 0
                    trk.extensions.trkoptions.ptextShiftYSpecified = False
                Else
                    trk.extensions.trkoptions.textShiftY = CInt(drr!textShiftY)
                End If

                'Rotazione
                If IsDBNull(drr!TextRotation) OrElse CStr(drr!TextRotation) = "" Then
                    ' A missing rotation is stored as 0 and marked not specified, like the shifts.
                    trk.extensions.trkoptions.TextRotation = 0
                    trk.extensions.trkoptions.ptextRotationSpecified = False
                Else
                    trk.extensions.trkoptions.TextRotation = CDec(drr!TextRotation)
                End If
                'Carica i punti
                Dim lastSegmentNumber As Integer = -1
                Dim lastSegment As XsdGpx.trksegType = Nothing
                ' Only this track's points are taken, sorted by segment and then point, so each
                ' segment's points are contiguous; e.g. segment numbers 0,0,1,1 give two segments
                ' of two points each. A track with no points gets no segments.
                Dim drsP() As DataRow = Dataset11.TracksPoints.Select("IndexTrk = " & drr!IndexTrk.ToString, "SegmentNumber, PointNumber")
                For Each drrP As DataRow In drsP
                    'Inizia a creare un nuovo segmento o recupera quello corrente
                    If CInt(drrP!SegmentNumber) <> lastSegmentNumber Then
                        ' A change in SegmentNumber starts a new segment, which is added to the
                        ' track at once and filled by the points that follow.
                        lastSegment = New XsdGpx.trksegType
                        trk.trksegCollection.Add(lastSegment)
                        lastSegmentNumber = CInt(drrP!SegmentNumber)
                    End If
                    Dim trkpt As New XsdGpx.wptType
                    'Recupera i dati
                    If Not IsDBNull(drrP!Name) Then trkpt.name = drrP!Name
                    If Not IsDBNull(drrP!Comment) Then trkpt.cmt = drrP!Comment
                    If Not IsDBNull(drrP!Description) Then trkpt.desc = drrP!Description
                    If Not IsDBNull(drrP!Source) Then trkpt.src = drrP!Source
                    If Not IsDBNull(drrP!Link) Then
                        trkpt.linkCollection = App.DecodeGpxLinks(drrP!Link)
                    End If
                    If Not IsDBNull(drrP!Symbol) Then trkpt.sym = drrP!Symbol
                    If Not IsDBNull(drrP!Type) Then trkpt.type = drrP!Type
                    ' Coordinates are held in radians in the table; GPX needs degrees.
                    trkpt.lon = Cartography.Functions.RadToDeg(CDbl(drrP!LongitudeRad))
                    trkpt.lat = Cartography.Functions.RadToDeg(CDbl(drrP!LatitudeRad))
                    ' Elevation is turned back by App.gElevationScale; e.g. 100 with a scale of
                    ' 0.3048 gives 30.48.
                    If Not IsDBNull(drrP!Elevation) Then trkpt.ele = CDec(drrP!Elevation) * CDec(App.gElevationScale)
                    ' Times are written in UTC.
                    If Not IsDBNull(drrP!Datetime) Then trkpt.time = CDate(drrP!Datetime).ToUniversalTime
                    If Not IsDBNull(drrP!MagVar) Then trkpt.magvar = (drrP!MagVar)
                    If Not IsDBNull(drrP!GeoidHeight) Then trkpt.geoidheight = drrP!GeoidHeight
                    If Not IsDBNull(drrP!Fix) Then trkpt.fix = drrP!Fix
                    If Not IsDBNull(drrP!Sat) Then trkpt.sat = drrP!Sat
                    If Not IsDBNull(drrP!HDop) Then trkpt.hdop = (drrP!HDop)
                    If Not IsDBNull(drrP!VDop) Then trkpt.vdop = (drrP!VDop)
                    If Not IsDBNull(drrP!PDop) Then trkpt.pdop = (drrP!PDop)
                    If Not IsDBNull(drrP!AgeofDgpsData) Then trkpt.ageofdgpsdata = (drrP!AgeofDgpsData)
                    If Not IsDBNull(drrP!DgpsId) Then trkpt.dgpsid = drrP!DgpsId
                    If Not IsDBNull(drrP!Selected) Then trkpt.extensions.wptoptions.Selected = drrP!Selected
                    ' The offset is removed before scaling; e.g. 50 with offset 32 and scale
                    ' 0.5556 gives about 10. WTemp on the next line uses the same formula.
                    If Not IsDBNull(drrP!ATemp) Then trkpt.extensions.TrackPointExtension.atemp = (CDbl(drrP!ATemp) - App.gTemperatureOffset) * App.gTemperatureScale
                    If Not IsDBNull(drrP!WTemp) Then trkpt.extensions.TrackPointExtension.wtemp = (CDbl(drrP!WTemp) - App.gTemperatureOffset) * App.gTemperatureScale
                    ' Depth uses the same scale as elevation.
                    If Not IsDBNull(drrP!Depth) Then trkpt.extensions.TrackPointExtension.depth = CDbl(drrP!Depth) * App.gElevationScale
                    If Not IsDBNull(drrP!HR) Then trkpt.extensions.TrackPointExtension.hr = drrP!HR
                    If Not IsDBNull(drrP!Cad) Then trkpt.extensions.TrackPointExtension.cad = drrP!Cad
                    ' Speed is multiplied by App.gSpeedScale and divided by 3600, turning an
                    ' hourly rate into a per-second one; e.g. 36 with a scale of 1000 gives 10.
                    If Not IsDBNull(drrP!Speed) Then trkpt.extensions.TrackPointExtension.speed = (CDbl(drrP!Speed) * App.gSpeedScale / 3600)
                    ' Course and bearing are scaled by App.gCourseScale while still in radians,
                    ' then converted to degrees.
                    If Not IsDBNull(drrP!Course) Then trkpt.extensions.TrackPointExtension.course = Cartography.Functions.RadToDeg(CType(drrP!Course, Decimal) * App.gCourseScale)
                    If Not IsDBNull(drrP!Bearing) Then trkpt.extensions.TrackPointExtension.bearing = Cartography.Functions.RadToDeg(CType(drrP!Bearing, Decimal) * App.gCourseScale)

                    ' lastSegment is set here because the first point of every track opens a
                    ' segment.
                    lastSegment.trkptCollection.Add(trkpt)
                Next

                ' The finished track, with all its segments, is appended to the emptied collection
                ' of the current file.
                mGpxs.gpxFileCollection(mGpxs.currentGpx).gpxs.trkCollection.Add(trk)
            Next
            ' Bounds are recomputed because the whole track list was replaced.
            Cartography.FunctionsGpx.SetGpxBounds(mGpxs.gpxFileCollection(mGpxs.currentGpx).gpxs)
            Return True
        Catch ex As Exception
            ' The error is reported and End stops the application, so there is no path that
            ' returns False.
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            ' Restores the normal cursor after the wait cursor set at the start.
            Me.Cursor = Cursors.Default
        End Try

    End Function
#End Region

End Class
