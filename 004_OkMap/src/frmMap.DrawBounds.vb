' Draws outline polygons on the map for three kinds of sources: the bounds of indexed GPX files,
' the DEM files reported by the DEM manager, and one-degree SRTM tiles. Each method builds a
' closed five-point ring of corner coordinates in degrees, with longitude first. It converts each
' corner from the standard datum to the map datum, projects it through AddPoint into a pixel
' array, and tests it with IsVisiblePoint. Only rings with at least one visible corner get a hover
' annotation through AddAnnotation, are drawn with DrawPath and may get a label at their first
' point. Each layer is switched by an mView flag, and any exception ends that layer's loop and is
' shown through ErrorMessage, not passed to the caller.
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports OzfDecodedImage
Imports WinForm.Const
Imports WinForm.Message
Imports WinForm.Utility
Imports WinForm.RectangleD
Imports WinForm.Point
Imports Astronomy
Imports Cartography.Functions
Imports Cartography.FunctionsCoord
Imports Cartography.FunctionsDxf
Imports Cartography.FunctionsAsc
Imports Cartography.FunctionsEcw
Imports Cartography.FunctionsEle
Imports Cartography.FunctionsFwSttngs
Imports Cartography.FunctionsGeoTiff
Imports Cartography.FunctionsIgc
Imports Cartography.FunctionsJnx
Imports Cartography.FunctionsKml
Imports Cartography.FunctionsOzf
Imports Cartography.FunctionsRmpRe
Imports Cartography.FunctionsStm
Imports Cartography.FunctionsSxfRe2
Imports Cartography.FunctionsTiff
Imports Cartography.XsdDatums
Imports datumType = Cartography.XsdDatums.datumType
Imports Cartography.XsdFormats
Imports Cartography.XsdGpx
Imports Cartography.XsdMap
Imports Cartography.XsdPrjRmpRe
Imports Cartography.GdalDemManager
Imports Cartography.GraphicsPath
Imports WeifenLuo.WinFormsUI.Docking
Imports System.Xml.Serialization
Imports Cartography
Imports Cartography.FunctionsGpx
Imports WinForm

Partial Public Class frmMap
    Inherits DockContent


    '**************************************
    '* Dichiarazione variabili formMappa *
    '**************************************

    '************************
    '* Disegna traccia gpx bou *
    '************************
    Private Sub DrawGpxBou(ByRef gra As Graphics, ByVal penGpx As Pen, ByVal bruAreGpx As SolidBrush, ByVal fonGpx As Font, ByVal bruGpx As SolidBrush, ByVal mapDatum As datumType, ByVal mapProjection As projectionType)
        ' The outer Try covers the whole loop, so an error on one GPX entry stops drawing of the
        ' remaining entries, but the caller's painting goes on.
        Try
            ' With bounds display off or no index loaded, no GPX annotations are added in this
            ' pass, so they cannot be hovered either.
            If Not mView.GpxBoundsChecked Then Exit Sub
            If gIndexedGpxs Is Nothing Then Exit Sub

            ' The highlight pen is 2 pixels wider than the normal one, so a 1 px pen gives a 3 px
            ' outline for selected files. It is created once per call, and the Finally below
            ' disposes it even when the loop throws.
            Dim penGpxClone As New System.Drawing.Pen(penGpx.Color, penGpx.Width + 2)
            Try

            'Scansione tracce gpx per tutte le tracce indicizzate:
            For i As Integer = 0 To gIndexedGpxs.indexedGpxCollection.Count - 1
                ' The loop index i is also passed to AddAnnotation, which ties each annotation to
                ' this entry's position in indexedGpxCollection.
                Dim indexedGpx As XsdIndexedGpxs.indexedGpxType = gIndexedGpxs.indexedGpxCollection(i)

                'Bounds del file gpx:
                Dim srceBouGpx As XsdIndexedGpxs.boundsType = indexedGpx.metadata.bounds
                ' The bounds stored in the index are read as degrees in the standard datum. The
                ' ring built next runs top-left, top-right, bottom-right, bottom-left and back to
                ' top-left, so the outline closes on itself.
                Dim srceDatumGpx As datumType = gStdDatum

                'Corner del rettangolo limite (senza considerare la rotazione):
                Dim srceXYarr() As (gx As Double, gy As Double) = {(Convert.ToDouble(srceBouGpx.minlon), Convert.ToDouble(srceBouGpx.maxlat)),
                                                               (Convert.ToDouble(srceBouGpx.maxlon), Convert.ToDouble(srceBouGpx.maxlat)),
                                                               (Convert.ToDouble(srceBouGpx.maxlon), Convert.ToDouble(srceBouGpx.minlat)),
                                                               (Convert.ToDouble(srceBouGpx.minlon), Convert.ToDouble(srceBouGpx.minlat)),
                                                               (Convert.ToDouble(srceBouGpx.minlon), Convert.ToDouble(srceBouGpx.maxlat))}

                'Conversione coordinate:
                Dim dstePointArr As Point() = Nothing
                ' dstePointArr starts as Nothing and is filled only by AddPoint. The checks after
                ' the loop test for Nothing and length, because every corner can fail to project.
                Dim visible As Boolean = False
                ' Each corner is turned from degrees to radians with height 0 and moved from gpx
                ' datum to map datum before projection. A corner for which AddPoint returns
                ' Nothing is not tested for visibility.
                For Each srceXY As (dbl1 As Double, dbl2 As Double) In srceXYarr
                    Dim srceGeoRadPoint As GeoCoordRad = ConvDatum(New GeoCoordRad(DegToRad(srceXY.dbl1), DegToRad(srceXY.dbl2), 0), srceDatumGpx, mapDatum)
                    Dim dsteCmtPoint As CartMeters = AddPoint(dstePointArr, srceGeoRadPoint, mapDatum, mapProjection)
                    If dsteCmtPoint IsNot Nothing Then
                        Dim dstePplPoint As Point = LDistToPix(dsteCmtPoint)
                        'aggiorna flag elemento visibile:
                        If IsVisiblePoint(gra, dstePplPoint) Then
                            ' One corner inside the drawing area is enough to draw the whole box.
                            ' A box whose corners all fall outside the view stays unmarked and is
                            ' skipped, even when it surrounds the visible area.
                            visible = True
                        End If
                    End If
                Next

                'Selezione annotazione:
                If visible AndAlso dstePointArr IsNot Nothing AndAlso dstePointArr.Length >= 1 Then
                    ' The annotation name is the full filename as stored in the index, while the
                    ' label below shows only the file part.
                    Dim gpxName As String = indexedGpx.gpxFilename
                    Dim gpxToolTip As String = My.Resources.Messages.DescGpx & ": " & indexedGpx.gpxFilename & vbCr & vbLf _
                                               & indexedGpx.gpxFileFormat & vbCr & vbLf _
                                               & My.Resources.Messages.DescNumOfWpt & ": " & indexedGpx.numWpt.ToString & vbCr & vbLf _
                                               & My.Resources.Messages.DescNumOfTrk & ": " & indexedGpx.numTrk.ToString & vbCr & vbLf _
                                               & My.Resources.Messages.DescNumOfRte & ": " & indexedGpx.numRte.ToString
                    'Disegno poligono della traccia gpx:
                    Dim gPathGpx As New Drawing2D.GraphicsPath
                    ' AddLines joins the points in order. With all five points present, the last
                    ' segment returns to the first corner, and the same path is used for the
                    ' annotation and for drawing.
                    gPathGpx.AddLines(dstePointArr)
                    'Aggiunge l'annotazione relativa:
                    AddAnnotation(AnnotationType.gpx, i, -1, -1, -1, -1, gpxName, gpxToolTip, "", True, gPathGpx, "", 0, 0)
                    Dim appPenGpx As Pen
                    ' Selection changes only the outline width; the fill brush stays bruAreGpx for
                    ' every file.
                    If indexedGpx.selected Then
                        appPenGpx = penGpxClone
                    Else
                        appPenGpx = penGpx
                    End If
                    DrawPath(gra, gPathGpx, appPenGpx, bruAreGpx)
                    'Disegna l'etichetta:
                    Dim piFile As IO.FileInfo = New IO.FileInfo(indexedGpx.gpxFilename)
                    ' piFile.Name strips the directory, so the label shows just the file name;
                    ' piFile is created even when labels are off.
                    If mView.GpxLabChecked Then
                        ' The label is anchored at the first projected point, which is the
                        ' top-left corner when that corner projected. The fixed (3, 3) is the
                        ' second point DrawLabel receives.
                        Dim lPnt1 As New Point(dstePointArr(0).X, dstePointArr(0).Y)
                        Dim lPnt2 As New Point(3, 3)
                        DrawLabel(gra, piFile.Name, fonGpx, bruGpx, lPnt1, lPnt2, 0)
                    End If
                End If

            Next

            Finally
            ' Releases the pen created above; penGpx and the other arguments belong to the caller
            ' and are not disposed here.
            If penGpxClone IsNot Nothing Then penGpxClone.Dispose()
            End Try

        Catch ex As Exception
            ' The message is shown during painting, and it appears on every redraw while the error
            ' persists.
            Call New ErrorMessage(ex).ShowMessage()
        End Try
    End Sub

    'Settori altri dem:
    Private Sub DrawDemOthers(ByRef gra As Graphics, ByVal pen As Pen, ByVal bru As SolidBrush, ByVal fonLab As Font, ByVal bruLab As SolidBrush, ByVal mapBounds As XsdMap.boundsType, ByVal mapDatum As datumType, ByVal mapProjection As projectionType)
        ' Draws one outline for each DEM file reported by gDemManager. Unlike the SRTM tiles, it
        ' draws no grid and checks no files.
        Try
            If Not mView.DemBoundsChecked Then Exit Sub

            Dim latMin As Integer = Math.Floor(mapBounds.minlat)
            Dim latMax As Integer = Math.Floor(mapBounds.maxlat)
            Dim lonMin As Integer = Math.Floor(mapBounds.minlon)
            Dim lonMax As Integer = Math.Floor(mapBounds.maxlon)

            ' The file list is fetched on every call, so new DEM files appear at the next redraw
            ' without any other step.
            Dim demInfos As List(Of Cartography.GdalDemManager.DemInfo) = gDemManager.GetFilesInfo

            For Each demInfo As Cartography.GdalDemManager.DemInfo In demInfos
                ' Corners come from the four Bounds items in order, and Item1 is repeated to close
                ' the ring. In each item the first value is used as longitude and the second as
                ' latitude, and the tooltip names them TL, TR, BR and BL in that order.
                Dim srceXYarr() As (gx As Double, gy As Double) = {(demInfo.Bounds.Item1.Item1, demInfo.Bounds.Item1.Item2),
                                                               (demInfo.Bounds.Item2.Item1, demInfo.Bounds.Item2.Item2),
                                                               (demInfo.Bounds.Item3.Item1, demInfo.Bounds.Item3.Item2),
                                                               (demInfo.Bounds.Item4.Item1, demInfo.Bounds.Item4.Item2),
                                                               (demInfo.Bounds.Item1.Item1, demInfo.Bounds.Item1.Item2)}

                Dim dstePointArr As Point() = Nothing
                Dim visible As Boolean = False
                For Each srceXY As (dbl1 As Double, dbl2 As Double) In srceXYarr
                    ' DEM bounds are taken to be in the standard datum and are moved to the map
                    ' datum before projection.
                    Dim srceGeoRadPoint As GeoCoordRad = ConvDatum(New GeoCoordRad(DegToRad(srceXY.dbl1), DegToRad(srceXY.dbl2), 0), gStdDatum, mapDatum)
                    Dim dsteCmtPoint As CartMeters = AddPoint(dstePointArr, srceGeoRadPoint, mapDatum, mapProjection)
                    If dsteCmtPoint IsNot Nothing Then
                        Dim dstePplPoint As Point = LDistToPix(dsteCmtPoint)
                        'aggiorna flag elemento visibile:
                        If IsVisiblePoint(gra, dstePplPoint) Then
                            visible = True
                        End If
                    End If
                Next

                'Aggiunge l'annotazione relativa:
                If visible AndAlso dstePointArr IsNot Nothing AndAlso dstePointArr.Length >= 1 Then
                    Dim demName As String = demInfo.FileName
                    ' Each corner is formatted with GetCoordString from the unconverted degree
                    ' values, together with the source datum and the map datum and projection. The
                    ' user's degree style and decimal places set the format, and two spaces
                    ' separate the values.
                    Dim demToolTip As String = My.Resources.Messages.DescDem & ": " & vbCr & vbLf & demInfo.FileName & vbCr & vbLf _
                                               & "TL= " & GetCoordString(gPreferences.general.viewDegree, srceXYarr(0).gx, srceXYarr(0).gy, gStdDatum, mapDatum, mapProjection, gPreferences.general.viewDecimalDeg, gPreferences.general.viewDecimalMin, gPreferences.general.viewDecimalSec, gPreferences.general.viewDecimalRad, gPreferences.general.viewDecimalMet, "  ") & vbCr & vbLf _
                                               & "TR= " & GetCoordString(gPreferences.general.viewDegree, srceXYarr(1).gx, srceXYarr(1).gy, gStdDatum, mapDatum, mapProjection, gPreferences.general.viewDecimalDeg, gPreferences.general.viewDecimalMin, gPreferences.general.viewDecimalSec, gPreferences.general.viewDecimalRad, gPreferences.general.viewDecimalMet, "  ") & vbCr & vbLf _
                                               & "BR= " & GetCoordString(gPreferences.general.viewDegree, srceXYarr(2).gx, srceXYarr(2).gy, gStdDatum, mapDatum, mapProjection, gPreferences.general.viewDecimalDeg, gPreferences.general.viewDecimalMin, gPreferences.general.viewDecimalSec, gPreferences.general.viewDecimalRad, gPreferences.general.viewDecimalMet, "  ") & vbCr & vbLf _
                                               & "BL= " & GetCoordString(gPreferences.general.viewDegree, srceXYarr(3).gx, srceXYarr(3).gy, gStdDatum, mapDatum, mapProjection, gPreferences.general.viewDecimalDeg, gPreferences.general.viewDecimalMin, gPreferences.general.viewDecimalSec, gPreferences.general.viewDecimalRad, gPreferences.general.viewDecimalMet, "  ")

                    'Disegno poligono dem:
                    Dim gPathDem As New Drawing2D.GraphicsPath
                    gPathDem.AddLines(dstePointArr)
                    ' The index arguments are all -1, so a demOthers annotation is identified only
                    ' by its file name.
                    AddAnnotation(AnnotationType.demOthers, -1, -1, -1, -1, -1, demName, demToolTip, "", True, gPathDem, "", 0, 0)
                    ' These DEMs have no selection or availability state, so every outline uses
                    ' the same pen and brush.
                    DrawPath(gra, gPathDem, pen, bru)

                    'Disegna l'etichetta:
                    If mView.DemLabChecked Then
                        Dim lPnt1 As New Point(dstePointArr(0).X, dstePointArr(0).Y)
                        ' cPosLabelYIncrDem sets the label's vertical offset, the same one the
                        ' SRTM tiles use.
                        Dim lPnt2 As New Point(3, cPosLabelYIncrDem)
                        DrawLabel(gra, demInfo.FileName, fonLab, bruLab, lPnt1, lPnt2, 0)
                    End If
                End If
            Next
        Catch ex As Exception
            ' An error here ends the DEM-file layer only; the other layers are drawn by their own
            ' methods.
            Call New ErrorMessage(ex).ShowMessage()
        End Try
    End Sub

    'Settori dem srtm:
    Private Sub DrawDemSrtm(ByRef gra As Graphics, ByVal penDemAV As Pen, ByVal penDemNA As Pen, ByVal bruAreDemAV As SolidBrush, ByVal bruAreDemNA As SolidBrush, ByVal fonDemAV As Font, ByVal fonDemNA As Font, ByVal bruDemAV As SolidBrush, ByVal bruDemNA As SolidBrush, ByVal mapBounds As XsdMap.boundsType, ByVal mapDatum As datumType, ByVal mapProjection As projectionType)
        ' Walks the integer-degree cells that cover mapBounds, inclusive at both ends of the
        ' floored values. For example, lat 45.3–46.7 gives rows 45 and 46, and lon 10.2–12.9 gives
        ' columns 10 to 12, so 6 cells are checked.
        Try
            If Not mView.DemBoundsChecked Then Exit Sub

            Dim latMin As Integer = Math.Floor(mapBounds.minlat)
            Dim latMax As Integer = Math.Floor(mapBounds.maxlat)
            Dim lonMin As Integer = Math.Floor(mapBounds.minlon)
            Dim lonMax As Integer = Math.Floor(mapBounds.maxlon)

            'controlla il numero max di tiles che si possono visualizzare:
            If (latMax - latMin + 1) * (lonMax - lonMin + 1) > 20000 Then
                ' The limit is written into the {0} placeholder of the message. Both flags are
                ' then cleared, so later redraws leave at the first check and the dialog is not
                ' shown again at each repaint.
                Call MessageBox.Show(My.Resources.Messages.TooManyDemBounds.Replace("{0}", (20000).ToString), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                mView.DemBoundsChecked = False
                mView.DemLabChecked = False
                Exit Sub
            End If

            For latIndex As Integer = latMin To latMax Step 1 'gradi interi
                For lonIndex As Integer = lonMin To lonMax Step 1 'gradi interi
                    ' Cell (latIndex, lonIndex) covers lat latIndex..latIndex+1 and lon
                    ' lonIndex..lonIndex+1, so its index is its lower-left corner.
                    Dim demFilename As String = GetDemFilename(latIndex, lonIndex)
                    'esclude questo file se il file zippato non esiste:
                    If gFileDemFtp.BinarySearch(demFilename & cExtZip) < 0 Then
                        Continue For
                    End If

                    ' The ring has the same top-left, top-right, bottom-right, bottom-left,
                    ' top-left order as the GPX bounds, built from whole-degree edges.
                    Dim srceXYarr() As (gx As Double, gy As Double) = {(lonIndex, latIndex + 1),
                                                               (lonIndex + 1, latIndex + 1),
                                                               (lonIndex + 1, latIndex),
                                                               (lonIndex, latIndex),
                                                               (lonIndex, latIndex + 1)}

                    Dim dstePointArr As Point() = Nothing
                    Dim visible As Boolean = False
                    For Each srceXY As (dbl1 As Double, dbl2 As Double) In srceXYarr
                        Dim srceGeoRadPoint As GeoCoordRad = ConvDatum(New GeoCoordRad(DegToRad(srceXY.dbl1), DegToRad(srceXY.dbl2), 0), gStdDatum, mapDatum)
                        Dim dsteCmtPoint As CartMeters = AddPoint(dstePointArr, srceGeoRadPoint, mapDatum, mapProjection)
                        If dsteCmtPoint IsNot Nothing Then
                            Dim dstePplPoint As Point = LDistToPix(dsteCmtPoint)
                            'aggiorna flag elemento visibile:
                            If IsVisiblePoint(gra, dstePplPoint) Then
                                visible = True
                            End If
                        End If
                    Next

                    'Aggiunge l'annotazione relativa:
                    If visible AndAlso dstePointArr IsNot Nothing AndAlso dstePointArr.Length >= 1 Then
                        ' Local availability is looked up only for visible tiles. It matches the
                        ' full path gDirDem plus file name against gFileDem, which must be sorted
                        ' for BinarySearch, and it chooses the pen, fill, font, label brush and
                        ' tooltip status.
                        Dim demAvailable As Boolean = gFileDem.BinarySearch(gDirDem & demFilename) >= 0 'dem al momento disponibile
                        Dim demName As String = demFilename
                        Dim demToolTip As String = My.Resources.Messages.DescDem & ": " & vbCr & vbLf & demFilename & vbCr & vbLf _
                                                   & (If(demAvailable, My.Resources.Messages.Available, My.Resources.Messages.NotAvailableLocally)).ToString & vbCr & vbLf _
                                                   & "TL= " & GetCoordString(gPreferences.general.viewDegree, srceXYarr(0).gx, srceXYarr(0).gy, gStdDatum, mapDatum, mapProjection, gPreferences.general.viewDecimalDeg, gPreferences.general.viewDecimalMin, gPreferences.general.viewDecimalSec, gPreferences.general.viewDecimalRad, gPreferences.general.viewDecimalMet, "  ") & vbCr & vbLf _
                                                   & "TR= " & GetCoordString(gPreferences.general.viewDegree, srceXYarr(1).gx, srceXYarr(1).gy, gStdDatum, mapDatum, mapProjection, gPreferences.general.viewDecimalDeg, gPreferences.general.viewDecimalMin, gPreferences.general.viewDecimalSec, gPreferences.general.viewDecimalRad, gPreferences.general.viewDecimalMet, "  ") & vbCr & vbLf _
                                                   & "BR= " & GetCoordString(gPreferences.general.viewDegree, srceXYarr(2).gx, srceXYarr(2).gy, gStdDatum, mapDatum, mapProjection, gPreferences.general.viewDecimalDeg, gPreferences.general.viewDecimalMin, gPreferences.general.viewDecimalSec, gPreferences.general.viewDecimalRad, gPreferences.general.viewDecimalMet, "  ") & vbCr & vbLf _
                                                   & "BL= " & GetCoordString(gPreferences.general.viewDegree, srceXYarr(3).gx, srceXYarr(3).gy, gStdDatum, mapDatum, mapProjection, gPreferences.general.viewDecimalDeg, gPreferences.general.viewDecimalMin, gPreferences.general.viewDecimalSec, gPreferences.general.viewDecimalRad, gPreferences.general.viewDecimalMet, "  ")

                        'Disegno poligono dem:
                        Dim gPathDem As New Drawing2D.GraphicsPath
                        gPathDem.AddLines(dstePointArr)
                        ' demSrtm annotations are told apart only by the tile's file name, since
                        ' every index argument is -1.
                        AddAnnotation(AnnotationType.demSrtm, -1, -1, -1, -1, -1, demName, demToolTip, "", True, gPathDem, "", 0, 0)

                        Dim appPenDem As Pen
                        Dim appBruAreDem As SolidBrush
                        ' Locally available tiles use the AV pen and fill. Tiles listed only as
                        ' zips use the NA pair, so the two cases look different on the map.
                        If demAvailable Then 'dem disponibile localmente
                            appPenDem = penDemAV
                            appBruAreDem = bruAreDemAV
                        Else 'dem non disponibile
                            appPenDem = penDemNA
                            appBruAreDem = bruAreDemNA
                        End If
                        DrawPath(gra, gPathDem, appPenDem, appBruAreDem)

                        'Disegna l'etichetta:
                        If mView.DemLabChecked Then
                            ' The label sits at the tile's first projected point with the shared
                            ' DEM label offset.
                            Dim lPnt1 As New Point(dstePointArr(0).X, dstePointArr(0).Y)
                            Dim lPnt2 As New Point(3, cPosLabelYIncrDem)
                            Dim demBru As SolidBrush
                            Dim demFon As Font
                            If demAvailable Then 'dem disponibile localmente
                                demBru = bruDemAV
                                demFon = fonDemAV
                            Else 'dem non disponibile
                                demBru = bruDemNA
                                demFon = fonDemNA
                            End If
                            ' The label text is the tile name without directory, and its font and
                            ' brush follow the same availability choice as the outline.
                            DrawLabel(gra, demFilename, demFon, demBru, lPnt1, lPnt2, 0)
                        End If

                    End If
                Next
            Next

        Catch ex As Exception
            ' Any exception ends the tile loop for this pass; the view flags stay as they are, so
            ' the next redraw tries again.
            Call New ErrorMessage(ex).ShowMessage()
        End Try
    End Sub

End Class
