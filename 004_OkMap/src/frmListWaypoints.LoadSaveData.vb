' Moves waypoints in both directions between the GPX object model and the form's
' Dataset11.Waypoints table. CaricaWpt turns one wptType into a new row and converts values for
' display: degrees become radians, elevation and proximity-circle width are scaled and rounded,
' times become local, and colors become ARGB integers. GetWptFromDataRow undoes those conversions
' for a single row. SalvaDati accepts the grid edits, empties the waypoint list of the current
' file in mGpxs, and rebuilds that list from the rows in table order, so the table is the only
' source of the saved waypoints. Each method sends any exception to App.FatalError and then stops
' the application with End.
Imports WeifenLuo.WinFormsUI.Docking
Imports System.IO
Imports WinForm.ConstantsAPI
Imports Cartography
Imports Cartography.FunctionsGpx
Imports Cartography.XsdGpx
Imports Cartography.XsdGpxOkmap
Imports astronomy
Imports Cartography.XsdMap
Imports Cartography.XsdDatums
Imports System.Drawing.Drawing2D
Imports System.Data.SqlTypes

Partial Friend Class frmListWaypoints
    Inherits DockContent

    ''' <summary>
    ''' Adds one row for lWpt and stores iFil and iWpt in IndexFil and IndexWpt. Optional GPX fields
    ''' are copied only when their Specified flag is set or their value is not Nothing. Otherwise
    ''' the column keeps the default from NewRow, which GetWptFromDataRow reads as absent.
    ''' </summary>
    Private Sub CaricaWpt(ByVal lWpt As wptType, ByVal iFil As Integer, ByVal iWpt As Integer)
        Try
            Dim dRowWpt As DataRow
            dRowWpt = Dataset11.Waypoints.NewRow
            dRowWpt.Item("IndexFil") = iFil
            dRowWpt.Item("IndexWpt") = iWpt
            dRowWpt.Item("Name") = lWpt.name
            dRowWpt.Item("Comment") = lWpt.cmt
            dRowWpt.Item("Description") = lWpt.desc
            dRowWpt.Item("Source") = lWpt.src
            dRowWpt.Item("Link") = App.EncodeGpxLinks(lWpt.linkCollection)
            dRowWpt.Item("Symbol") = lWpt.sym
            dRowWpt.Item("Type") = lWpt.type
            ' Position is kept in radians and converted back with RadToDeg on save. For example, a
            ' longitude of 9.0 degrees is stored as about 0.15708.
            dRowWpt.Item("LongitudeRad") = DegToRad(lWpt.lon)
            dRowWpt.Item("LatitudeRad") = DegToRad(lWpt.lat)
            ' Coordinates is built from the same lon/lat using the user's view preferences,
            ' App.gGpxDatum and the metric datum and projection. GetWptFromDataRow never reads it
            ' and uses only the radian columns.
            dRowWpt.Item("Coordinates") = GetCoordString(App.gPreferences.general.viewDegree, lWpt.lon, lWpt.lat, App.gGpxDatum, mDatumMet, mProjectionMet, App.gPreferences.general.viewDecimalDeg, App.gPreferences.general.viewDecimalMin, App.gPreferences.general.viewDecimalSec, App.gPreferences.general.viewDecimalRad, App.gPreferences.general.viewDecimalMet, "  ")
            If lWpt.peleSpecified Then
                ' Elevation is divided by App.gElevationScale and rounded to the preferred
                ' decimals. With a scale of 0.3048 and 2 decimals, 1000 becomes 3280.84. On save
                ' it is multiplied back, so any precision beyond those decimals is lost.
                dRowWpt.Item("Elevation") = Math.Round(lWpt.ele / App.gElevationScale, App.gPreferences.elevation.decimal)
            End If
            If lWpt.ptimeSpecified Then
                ' The grid shows local time, and GetWptFromDataRow converts it back to UTC.
                dRowWpt.Item("Datetime") = lWpt.time.ToLocalTime
            End If
            If lWpt.pmagvarSpecified Then
                dRowWpt.Item("MagVar") = lWpt.magvar
            End If
            If lWpt.pgeoidheightSpecified Then
                dRowWpt.Item("GeoidHeight") = lWpt.geoidheight
            End If
            If lWpt.pfixSpecified Then
                ' fix is stored as its hash code. GetWptFromDataRow assigns the column straight
                ' back to fix.
                dRowWpt.Item("Fix") = lWpt.fix.GetHashCode
            End If
            If Not IsNothing(lWpt.sat) Then
                dRowWpt.Item("Sat") = lWpt.sat
            End If
            If lWpt.phdopSpecified Then
                dRowWpt.Item("HDop") = lWpt.hdop
            End If
            If lWpt.pvdopSpecified Then
                dRowWpt.Item("VDop") = lWpt.vdop
            End If
            If lWpt.ppdopSpecified Then
                dRowWpt.Item("PDop") = lWpt.pdop
            End If
            If lWpt.pageofdgpsdataSpecified Then
                dRowWpt.Item("AgeofDgpsData") = lWpt.ageofdgpsdata
            End If
            If Not IsNothing(lWpt.dgpsid) Then
                dRowWpt.Item("DgpsId") = lWpt.dgpsid
            End If
            ' Image and DirectionRef are read without a check, and the extensions, wptoptions,
            ' size, text and proxCircle objects are dereferenced without null checks here and
            ' below. A waypoint lacking any of them raises an exception, which ends the
            ' application.
            dRowWpt.Item("Image") = lWpt.extensions.wptoptions.image
            If lWpt.extensions.wptoptions.size.pwidthSpecified Then
                dRowWpt.Item("Width") = lWpt.extensions.wptoptions.size.width
            End If
            If lWpt.extensions.wptoptions.size.pheightSpecified Then
                dRowWpt.Item("Height") = lWpt.extensions.wptoptions.size.height
            End If
            If lWpt.extensions.wptoptions.pdirectionSpecified Then
                dRowWpt.Item("Direction") = lWpt.extensions.wptoptions.direction
            End If
            dRowWpt.Item("DirectionRef") = lWpt.extensions.wptoptions.directionRef
            If lWpt.extensions.wptoptions.pshapevisSpecified Then
                dRowWpt.Item("ShapeVis") = lWpt.extensions.wptoptions.shapevis
            End If
            If lWpt.extensions.wptoptions.plabelvisSpecified Then
                dRowWpt.Item("LabelVis") = lWpt.extensions.wptoptions.labelvis
            End If
            If lWpt.extensions.wptoptions.pproxcirclevisSpecified Then
                dRowWpt.Item("ProxCircleVis") = lWpt.extensions.wptoptions.proxcirclevis
            End If
            If Not IsNothing(lWpt.extensions.wptoptions.posBitmap) AndAlso lWpt.extensions.wptoptions.posBitmap <> "" Then
                ' posBitmap is first resolved through App.GetWaypointImagePath. If that returns
                ' Nothing, the column is left unset. On save, the resolved path is written back
                ' instead of the original value.
                Dim iconXFile As String = App.GetWaypointImagePath(lWpt.extensions.wptoptions.posBitmap)
                If Not IsNothing(iconXFile) Then
                    dRowWpt.Item("PosBitmap") = iconXFile
                End If
            End If
            If Not IsNothing(lWpt.extensions.wptoptions.selected) Then
                dRowWpt.Item("Selected") = lWpt.extensions.wptoptions.selected
            End If
            ' A font is taken only when one is present with a positive size. It is converted to a
            ' System.Drawing Font and split into four columns, which GetWptFromDataRow joins back
            ' together.
            If Not IsNothing(lWpt.extensions.text.font) AndAlso lWpt.extensions.text.font.size > 0 Then
                Dim Font As Font = Functions.GpxStyleToFont(lWpt.extensions.text.font)
                dRowWpt.Item("FontFamily") = Font.FontFamily.Name
                dRowWpt.Item("FontSize") = Font.Size
                dRowWpt.Item("FontBold") = Font.Bold
                dRowWpt.Item("FontItalic") = Font.Italic
            End If
            If Not IsNothing(lWpt.extensions.text.color) Then
                ' Colors are kept as a single ARGB integer. Color.FromArgb reverses this on save.
                dRowWpt.Item("FontColor") = Functions.RgbToColor(lWpt.extensions.text.color).ToArgb
            End If
            ' The proximity-circle color is copied only when it has exactly three components.
            If Not IsNothing(lWpt.extensions.wptoptions.proxCircle.fill.color) AndAlso lWpt.extensions.wptoptions.proxCircle.fill.color.Length = 3 Then
                dRowWpt.Item("ProxCircleColor") = Functions.RgbToColor(lWpt.extensions.wptoptions.proxCircle.fill.color).ToArgb
            End If
            If lWpt.extensions.wptoptions.proxCircle.fill.popacitySpecified Then
                dRowWpt.Item("ProxCircleOpacity") = lWpt.extensions.wptoptions.proxCircle.fill.opacity
            End If
            If lWpt.extensions.wptoptions.proxCircle.pwidthMetersSpecified Then
                ' The circle width is divided by mShortDistanceScale and rounded to the
                ' short-distance decimals. GetWptFromDataRow multiplies by the same scale.
                dRowWpt.Item("ProxCircleWidthMeters") = Math.Round(lWpt.extensions.wptoptions.proxCircle.widthMeters / mShortDistanceScale, App.gPreferences.shortDistance.decimal)
            End If
            If lWpt.extensions.wptoptions.ptextShiftXSpecified Then
                dRowWpt.Item("TextShiftX") = lWpt.extensions.wptoptions.textShiftX
            End If
            If lWpt.extensions.wptoptions.ptextShiftYSpecified Then
                dRowWpt.Item("TextShiftY") = lWpt.extensions.wptoptions.textShiftY
            End If
            If lWpt.extensions.wptoptions.ptextRotationSpecified Then
                dRowWpt.Item("TextRotation") = lWpt.extensions.wptoptions.textRotation
            End If
            ' The row is added only after every column is set, so an exception partway through
            ' adds no partial row.
            Dataset11.Waypoints.Rows.Add(dRowWpt)
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Writes the table back into the current GPX file of mGpxs and recomputes its bounds. It
    ''' returns True whenever it returns at all, because any failure ends the application.
    ''' </summary>
    Public Function SalvaDati() As Boolean
        Try
            Cursor = Cursors.WaitCursor
            ' Marks the form's GPX data as modified before the rebuild.
            mFlModGpx = True
            ' AcceptChanges commits the grid edits and removes rows marked Deleted. Without it,
            ' the loop below would meet deleted rows, and reading their items throws.
            Dataset11.AcceptChanges()
            ' When App.gGpxs holds no file, one empty gpx is added at index 0. It gets an empty
            ' file name, meaning it was never saved, and is flagged modified.
            If IsNothing(App.gGpxs.gpxFileCollection) OrElse App.gGpxs.gpxFileCollection.Count = 0 Then
                ' non ci sono files gpx caricati, aggiungi un file e gpx vuoti
                App.gGpxs.gpxFileCollection.Add()
                App.gGpxs.gpxFileCollection(0).gpxs = New gpx
                App.gGpxs.gpxFileCollection(0).fileNameGpx = "" ' file non ancora salvato su disco
                App.gGpxs.gpxFileCollection(0).flModGpx = True
                App.gGpxs.currentGpx = 0
            End If
            ' The whole waypoint list is cleared and refilled in row order. Any waypoint that has
            ' no row is dropped, and IndexFil and IndexWpt are not used to match rows to the old
            ' entries.
            mGpxs.gpxFileCollection(mGpxs.currentGpx).gpxs.wptCollection.RemoveRange(0, mGpxs.gpxFileCollection(mGpxs.currentGpx).gpxs.wptCollection.Count)
            Dim lWpt As wptType
            For Each dRowWpt As DataRow In Dataset11.Waypoints.Rows
                lWpt = GetWptFromDataRow(dRowWpt)
                mGpxs.gpxFileCollection(mGpxs.currentGpx).gpxs.wptCollection.Add(lWpt)
            Next
            ' imposto i limiti (metadata bounds) del file GPX
            With mGpxs.gpxFileCollection(mGpxs.currentGpx) ' file GPX
                ' Bounds are recomputed only after the list is rebuilt, so the metadata covers
                ' exactly the new waypoints.
                SetGpxBounds(.gpxs)
            End With
            Return True
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            ' The Finally block restores the cursor on the normal return path.
            Cursor = Cursors.Default
        End Try
    End Function

    ''' <summary>
    ''' Builds a new wptType from one row by reversing the conversions in CaricaWpt. Most columns
    ''' are copied only when they are not DBNull, so empty cells become absent GPX fields.
    ''' </summary>
    Private Function GetWptFromDataRow(ByVal dRowWpt As DataRow) As wptType
        Try
            Dim lWpt As New wptType
            If Not IsDBNull(dRowWpt.Item("Name")) Then
                lWpt.name = dRowWpt.Item("Name")
            End If
            If Not IsDBNull(dRowWpt.Item("Comment")) Then
                lWpt.cmt = dRowWpt.Item("Comment")
            End If
            If Not IsDBNull(dRowWpt.Item("Description")) Then
                lWpt.desc = dRowWpt.Item("Description")
            End If
            If Not IsDBNull(dRowWpt.Item("Source")) Then
                lWpt.src = dRowWpt.Item("Source")
            End If
            If Not IsDBNull(dRowWpt.Item("Link")) Then
                lWpt.linkCollection = App.DecodeGpxLinks(dRowWpt.Item("Link"))
            End If
            If Not IsDBNull(dRowWpt.Item("Symbol")) Then
                lWpt.sym = dRowWpt.Item("Symbol")
            End If
            If Not IsDBNull(dRowWpt.Item("Type")) Then
                lWpt.type = dRowWpt.Item("Type")
            End If
            ' The radian columns are read without a DBNull check, so every row must hold a
            ' position, or the exception ends the application.
            lWpt.lon = RadToDeg(dRowWpt.Item("LongitudeRad"))
            lWpt.lat = RadToDeg(dRowWpt.Item("LatitudeRad"))
            If Not IsDBNull(dRowWpt.Item("Elevation")) Then
                lWpt.ele = CDec(dRowWpt.Item("Elevation")) * App.gElevationScale
            End If
            If Not IsDBNull(dRowWpt.Item("Datetime")) Then
                ' The local time shown in the grid is converted back to UTC for the GPX file.
                lWpt.time = CType(dRowWpt("Datetime"), Date).ToUniversalTime
            End If
            If Not IsDBNull(dRowWpt.Item("MagVar")) Then
                lWpt.magvar = dRowWpt.Item("MagVar")
            End If
            If Not IsDBNull(dRowWpt.Item("GeoidHeight")) Then
                lWpt.geoidheight = dRowWpt.Item("GeoidHeight")
            End If
            If Not IsDBNull(dRowWpt.Item("Fix")) Then
                lWpt.fix = dRowWpt.Item("Fix")
            End If
            If Not IsDBNull(dRowWpt.Item("Sat")) Then
                lWpt.sat = dRowWpt.Item("Sat")
            End If
            If Not IsDBNull(dRowWpt.Item("HDop")) Then
                lWpt.hdop = dRowWpt.Item("HDop")
            End If
            If Not IsDBNull(dRowWpt.Item("VDop")) Then
                lWpt.vdop = dRowWpt.Item("VDop")
            End If
            If Not IsDBNull(dRowWpt.Item("PDop")) Then
                lWpt.pdop = dRowWpt.Item("PDop")
            End If
            If Not IsDBNull(dRowWpt.Item("AgeofDgpsData")) Then
                lWpt.ageofdgpsdata = dRowWpt.Item("AgeofDgpsData")
            End If
            If Not IsDBNull(dRowWpt.Item("DgpsId")) Then
                lWpt.dgpsid = dRowWpt.Item("DgpsId")
            End If
            ' lWpt.extensions is used right after New wptType, so this relies on the constructor
            ' having created the extension objects.
            If Not IsDBNull(dRowWpt.Item("ShapeVis")) Then
                lWpt.extensions.wptoptions.shapevis = dRowWpt.Item("ShapeVis")
            End If
            If Not IsDBNull(dRowWpt.Item("LabelVis")) Then
                lWpt.extensions.wptoptions.labelvis = dRowWpt.Item("LabelVis")
            End If
            If Not IsDBNull(dRowWpt.Item("ProxCircleVis")) Then
                lWpt.extensions.wptoptions.proxcirclevis = dRowWpt.Item("ProxCircleVis")
            End If
            If Not IsDBNull(dRowWpt.Item("PosBitmap")) Then
                lWpt.extensions.wptoptions.posBitmap = dRowWpt.Item("PosBitmap")
            End If
            If Not IsDBNull(dRowWpt.Item("Selected")) Then
                lWpt.extensions.wptoptions.selected = dRowWpt.Item("Selected")
            End If
            If Not IsDBNull(dRowWpt.Item("FontFamily")) AndAlso Not IsDBNull(dRowWpt.Item("FontSize")) Then
                ' CaricaWpt fills all four font columns together, but a family and size typed in
                ' the grid leave FontBold and FontItalic empty, which count as not set. A family
                ' typed without a size writes no font. Bold and Italic are combined with Or.
                Dim Font As New Font(CType(dRowWpt.Item("FontFamily"), String), CType(dRowWpt.Item("FontSize"), Single), CType(IIf(Not IsDBNull(dRowWpt.Item("FontBold")) AndAlso CType(dRowWpt.Item("FontBold"), Boolean), FontStyle.Bold, FontStyle.Regular), FontStyle) Or CType(IIf(Not IsDBNull(dRowWpt.Item("FontItalic")) AndAlso CType(dRowWpt.Item("FontItalic"), Boolean), FontStyle.Italic, FontStyle.Regular), FontStyle))
                lWpt.extensions.text.font = Functions.FontToGpxStyle(Font)
            End If
            ' The value is cast to String so that both DBNull and empty text are skipped. Any
            ' other text goes through CInt, so "-16777216" becomes opaque black.
            If Not IsDBNull(dRowWpt.Item("FontColor")) AndAlso CType(dRowWpt.Item("FontColor"), String) <> "" Then
                lWpt.extensions.text.color = Functions.ColorToRgb(Drawing.Color.FromArgb(CInt(dRowWpt.Item("FontColor"))))
            End If
            If Not IsDBNull(dRowWpt.Item("ProxCircleColor")) AndAlso CType(dRowWpt.Item("ProxCircleColor"), String) <> "" Then
                lWpt.extensions.wptoptions.proxCircle.fill.color = Functions.ColorToRgb(Drawing.Color.FromArgb(CInt(dRowWpt.Item("ProxCircleColor"))))
            End If
            ' Opacity and width use the same DBNull-or-empty test. Width is multiplied by
            ' mShortDistanceScale to reverse the division done in CaricaWpt.
            If Not IsDBNull(dRowWpt.Item("ProxCircleOpacity")) AndAlso CType(dRowWpt.Item("ProxCircleOpacity"), String) <> "" Then
                lWpt.extensions.wptoptions.proxCircle.fill.opacity = dRowWpt.Item("ProxCircleOpacity")
            End If
            If Not IsDBNull(dRowWpt.Item("ProxCircleWidthMeters")) AndAlso CType(dRowWpt.Item("ProxCircleWidthMeters"), String) <> "" Then
                lWpt.extensions.wptoptions.proxCircle.widthMeters = CDec(dRowWpt.Item("ProxCircleWidthMeters")) * CDec(mShortDistanceScale)
            End If
            ' A blank shift resets the value to 0 and clears its Specified flag, so no shift is
            ' written for that waypoint.
            If IsDBNull(dRowWpt.Item("TextShiftX")) OrElse CType(dRowWpt.Item("TextShiftX"), String) = "" Then
                lWpt.extensions.wptoptions.textShiftX = 0
                lWpt.extensions.wptoptions.ptextShiftXSpecified = False
            Else
                lWpt.extensions.wptoptions.textShiftX = CType(dRowWpt.Item("TextShiftX"), Integer)
            End If
            ' The lower-case column name here still finds the TextShiftY column, because
            ' DataColumnCollection falls back to a case-insensitive match.
            If IsDBNull(dRowWpt.Item("textShiftY")) OrElse CType(dRowWpt.Item("textShiftY"), String) = "" Then
                lWpt.extensions.wptoptions.textShiftY = 0
                lWpt.extensions.wptoptions.ptextShiftYSpecified = False
            Else
                lWpt.extensions.wptoptions.textShiftY = CType(dRowWpt.Item("textShiftY"), Integer)
            End If
            If IsDBNull(dRowWpt.Item("TextRotation")) OrElse CType(dRowWpt.Item("TextRotation"), String) = "" Then
                lWpt.extensions.wptoptions.textRotation = 0
                lWpt.extensions.wptoptions.ptextRotationSpecified = False
            Else
                lWpt.extensions.wptoptions.textRotation = dRowWpt.Item("TextRotation")
            End If
            ' DBNull.ToString gives an empty string, so a missing Link skips this block. Only the
            ' first decoded link is used for the image settings.
            If dRowWpt.Item("Link").ToString() <> "" Then
                ' imposto informazioni immagine
                Dim href As String = App.DecodeGpxLinks(dRowWpt.Item("Link").ToString())(0).href
                Dim locFile As FileInfo = Nothing
                Try
                    ' An href that is not a usable local path, such as a web address, can make the
                    ' FileInfo constructor throw. The empty Catch leaves locFile as Nothing, and
                    ' the image fields are then skipped.
                    locFile = New FileInfo(href)
                Catch ex As Exception

                End Try
                ' Image, size, direction and DirectionRef are kept only when the file exists and
                ' its extension is in App.cPhotoExts. The extension is lower-cased first, so
                ' ".JPG" matches ".jpg". Otherwise these fields are dropped from the saved
                ' waypoint.
                If Not IsNothing(locFile) AndAlso locFile.Exists AndAlso App.cPhotoExts.Contains(locFile.Extension.ToLower) Then
                    lWpt.extensions.wptoptions.image = dRowWpt.Item("Image").ToString()
                    If Not IsDBNull(dRowWpt.Item("Width")) Then
                        lWpt.extensions.wptoptions.size.width = dRowWpt.Item("Width")
                    End If
                    If Not IsDBNull(dRowWpt.Item("Height")) Then
                        lWpt.extensions.wptoptions.size.height = dRowWpt.Item("Height")
                    End If
                    If Not IsDBNull(dRowWpt.Item("Direction")) Then
                        lWpt.extensions.wptoptions.direction = dRowWpt.Item("Direction")
                    End If
                    lWpt.extensions.wptoptions.directionRef = dRowWpt.Item("DirectionRef").ToString()
                End If
            End If
            Return lWpt
        Catch ex As Exception
            ' The failure is reported and End stops the process, so callers never receive a partly
            ' built waypoint.
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Function

End Class
