' Applies values typed into attribute dialogs to the selected photos and to the selected vector
' shapes of the map, and generates a new GPX point at a given distance and azimuth from the
' current annotation. Each dialog's Ok and Apply handlers call an Accept function, which writes
' into the shared models (App.gPhotos, mMap.vect, App.gGpxs) and sets their modification flags.
' The handlers then redraw picImage and refresh the file manager in their Finally block. Ok closes
' the dialog only when the Accept function returns True, while Apply leaves it open. Any exception
' is passed to FatalError, and the End statement then stops the program.
Option Strict Off
Option Explicit On
Imports [IF] = ImgFreeimage.ImgFreeimage
Imports F = System.Math
Imports VB = Microsoft.VisualBasic
Imports Cartography
Imports Cartography.Shapefile
Imports Cartography.Functions
Imports Cartography.Raster
Imports Cartography.FunctionsView
Imports Cartography.XsdMap
Imports Cartography.FunctionsCoord
Imports Cartography.Cst
Imports Microsoft.Web.WebView2.Core
Imports System.Drawing.Drawing2D
Imports WinForm
Imports FreeImageAPI
Imports Microsoft.Web.WebView2.WinForms
Imports Cartography.FunctionsGpx
Imports Cartography.FunctionsEle
Imports Cartography.FunctionsView.Annotation
Imports OzfDecodedImage

Partial Public Class frmMap
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

#Region "Private declarations"

#Region "Public declarations"
#End Region

#Region "Public variables"
#End Region

    'The list containing the annotations on the picture
    'The index of the selected annotation in the list
    'flag if ModifySel

    Private WithEvents frmAttribGenerate As frmAttribGenerate

#Region "Graphic panel"

#End Region 'Graphic Panel
#End Region

#Region "ModifySelPhoto"
    ''' <summary>
    ''' Walks every photo of every photo file and edits only those whose selected is True. It never
    ''' returns False: it either returns True or ends the program.
    ''' </summary>
    Private Function AcceptSelPhoto() As Boolean
        Try
            For i = 0 To App.gPhotos.photoFileCollection.Count - 1
                For j = 0 To CType(App.gPhotos.photoFileCollection(i).photos.photoCollection, ArrayList).Count - 1
                    Dim pho As XsdPhotos.photoType = App.gPhotos.photoFileCollection(i).photos.photoCollection.Item(j)
                    ' Photos whose selected flag was never set are skipped, as are photos whose
                    ' flag is False.
                    If Not IsNothing(pho.selected) Then
                        If pho.selected = True Then
                            ' An indeterminate checkbox sets visible to False and also clears
                            ' pvisibleSpecified, instead of copying a checked value.
                            If frmAttribSelPhoto.chkVisible.CheckState = CheckState.Indeterminate Then
                                pho.visible = False
                                pho.pvisibleSpecified = False
                            Else
                                pho.visible = frmAttribSelPhoto.chkVisible.Checked
                            End If
                            ' An empty text box stores Nothing, so erasing the title removes it
                            ' from every selected photo. Any other text overwrites the title of
                            ' every selected photo, even where the photos had different titles.
                            If frmAttribSelPhoto.txtTitle.Text = "" Then
                                pho.title = Nothing
                            Else
                                pho.title = frmAttribSelPhoto.txtTitle.Text
                            End If
                            If frmAttribSelPhoto.txtComment.Text = "" Then
                                pho.comment = Nothing
                            Else
                                pho.comment = frmAttribSelPhoto.txtComment.Text
                            End If
                            If frmAttribSelPhoto.txtAuthor.Text = "" Then
                                pho.author = Nothing
                            Else
                                pho.author = frmAttribSelPhoto.txtAuthor.Text
                            End If
                            If frmAttribSelPhoto.txtKeywords.Text = "" Then
                                pho.keywords = Nothing
                            Else
                                pho.keywords = frmAttribSelPhoto.txtKeywords.Text
                            End If
                            If frmAttribSelPhoto.txtSubject.Text = "" Then
                                pho.subject = Nothing
                            Else
                                pho.subject = frmAttribSelPhoto.txtSubject.Text
                            End If
                            ' The flag is set only on files that contain at least one selected
                            ' photo, so untouched files keep their previous flag.
                            App.gPhotos.photoFileCollection(i).flModPho = True
                        End If
                    End If
                Next
            Next
            ' Called once after both loops, whether or not any photo was changed.
            FunctionsGpx.UndoRedoMemoAction()
            frmMdi.StatusBarPho()
            Return True
        Catch ex As Exception
            ' The program stops here, so the caller never sees a False result from an error.
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Function

#End Region

#Region "ModifySelVectShape"
    ''' <summary>
    ''' Centers the dialog over picImage. With picImage at 800x600 and the dialog at 300x200, the
    ''' client point is (250, 200), and PointToScreen converts it to the screen coordinates that
    ''' Location needs.
    ''' </summary>
    Private Sub frmAttribSelVectShape_Load(sender As Object, e As EventArgs) Handles frmAttribSelVectShape.Load
        Try
            frmAttribSelVectShape.Location = picImage.PointToScreen(New Point(CInt(picImage.Width / 2 - frmAttribSelVectShape.Width / 2), CInt(picImage.Height / 2 - frmAttribSelVectShape.Height / 2)))
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>
    ''' Closes the dialog only after a successful accept. The redraw and file-manager refresh in
    ''' Finally run either way, with the same flags as the Apply handler.
    ''' </summary>
    Private Sub frmAttribSelVectShapeCmdOk(sender As Object, e As EventArgs)
        Try
            If AcceptSelVectShape() Then
                frmAttribSelVectShape.Close()
            End If
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            Me.DrawLayers(picImage, False, True, False, False, False, False, False)
            frmMdi.RefreshFileManager()
        End Try
    End Sub
    ''' <summary>
    ''' Closes without writing or redrawing, so changes already written by an earlier Apply remain.
    ''' </summary>
    Private Sub frmAttribSelVectShapeCmdCancel(sender As Object, e As EventArgs)
        Try
            frmAttribSelVectShape.Close()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>
    ''' Writes the values but keeps the dialog open, so the user can change fields and apply again
    ''' to the same selection.
    ''' </summary>
    Private Sub frmAttribSelVectShapeCmdApply(sender As Object, e As EventArgs)
        Try
            AcceptSelVectShape()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            Me.DrawLayers(picImage, False, True, False, False, False, False, False)
            frmMdi.RefreshFileManager()
        End Try
    End Sub
    ''' <summary>
    ''' For each theme, mSelModifyObj decides which shape collections are visited. The value
    ''' vectorial visits all five kinds, and a specific kind visits only its own collection. For
    ''' example, with polyline, only polyLinesCollection is edited, in every theme. Unlike the photo
    ''' dialog, no undo action is recorded here.
    ''' </summary>
    Private Function AcceptSelVectShape() As Boolean
        Try
            For t = 0 To CType(mMap.vect.themeCollection, ArrayList).Count - 1
                ' The vectorial mode and the point mode both reach this loop.
                If mSelModifyObj = App.SelModifyObjType.vectorial Or mSelModifyObj = App.SelModifyObjType.point Then
                    For i = 0 To CType(mMap.vect.themeCollection(t).pointsCollection, ArrayList).Count - 1
                        If Not IsNothing(mMap.vect.themeCollection(t).pointsCollection(i).selected) Then
                            If mMap.vect.themeCollection(t).pointsCollection(i).selected = True Then
                                ' The label is copied verbatim, so an empty text box gives every
                                ' selected shape an empty label rather than Nothing.
                                mMap.vect.themeCollection(t).pointsCollection(i).label = frmAttribSelVectShape.txtLabel.Text
                                ' Follows the same tri-state rule as the photo dialog.
                                ' Indeterminate forces visible to False and clears
                                ' pvisibleSpecified.
                                If frmAttribSelVectShape.chkVisible.CheckState = CheckState.Indeterminate Then
                                    mMap.vect.themeCollection(t).pointsCollection(i).visible = False
                                    mMap.vect.themeCollection(t).pointsCollection(i).pvisibleSpecified = False
                                Else
                                    mMap.vect.themeCollection(t).pointsCollection(i).visible = frmAttribSelVectShape.chkVisible.Checked
                                End If
                                ' Set only when at least one selected shape is found, so an empty
                                ' selection leaves the map unmodified.
                                mFlModMap = True
                            End If
                        End If
                    Next
                End If
                ' Multipoints are edited in vectorial mode or multipoint mode, with the same label
                ' and visibility rules as points.
                If mSelModifyObj = App.SelModifyObjType.vectorial Or mSelModifyObj = App.SelModifyObjType.multipoint Then
                    For i = 0 To CType(mMap.vect.themeCollection(t).multiPointsCollection, ArrayList).Count - 1
                        If Not IsNothing(mMap.vect.themeCollection(t).multiPointsCollection(i).selected) Then
                            If mMap.vect.themeCollection(t).multiPointsCollection(i).selected = True Then
                                mMap.vect.themeCollection(t).multiPointsCollection(i).label = frmAttribSelVectShape.txtLabel.Text
                                If frmAttribSelVectShape.chkVisible.CheckState = CheckState.Indeterminate Then
                                    mMap.vect.themeCollection(t).multiPointsCollection(i).visible = False
                                    mMap.vect.themeCollection(t).multiPointsCollection(i).pvisibleSpecified = False
                                Else
                                    mMap.vect.themeCollection(t).multiPointsCollection(i).visible = frmAttribSelVectShape.chkVisible.Checked
                                End If
                                mFlModMap = True
                            End If
                        End If
                    Next
                End If
                ' Polylines follow the same rules and are reached in vectorial mode or polyline
                ' mode.
                If mSelModifyObj = App.SelModifyObjType.vectorial Or mSelModifyObj = App.SelModifyObjType.polyline Then
                    For i = 0 To CType(mMap.vect.themeCollection(t).polyLinesCollection, ArrayList).Count - 1
                        If Not IsNothing(mMap.vect.themeCollection(t).polyLinesCollection(i).selected) Then
                            If mMap.vect.themeCollection(t).polyLinesCollection(i).selected = True Then
                                mMap.vect.themeCollection(t).polyLinesCollection(i).label = frmAttribSelVectShape.txtLabel.Text
                                If frmAttribSelVectShape.chkVisible.CheckState = CheckState.Indeterminate Then
                                    mMap.vect.themeCollection(t).polyLinesCollection(i).visible = False
                                    mMap.vect.themeCollection(t).polyLinesCollection(i).pvisibleSpecified = False
                                Else
                                    mMap.vect.themeCollection(t).polyLinesCollection(i).visible = frmAttribSelVectShape.chkVisible.Checked
                                End If
                                mFlModMap = True
                            End If
                        End If
                    Next
                End If
                ' Polygons follow the same rules and are reached in vectorial mode or polygon
                ' mode.
                If mSelModifyObj = App.SelModifyObjType.vectorial Or mSelModifyObj = App.SelModifyObjType.polygon Then
                    For i = 0 To CType(mMap.vect.themeCollection(t).polygonsCollection, ArrayList).Count - 1
                        If Not IsNothing(mMap.vect.themeCollection(t).polygonsCollection(i).selected) Then
                            If mMap.vect.themeCollection(t).polygonsCollection(i).selected = True Then
                                mMap.vect.themeCollection(t).polygonsCollection(i).label = frmAttribSelVectShape.txtLabel.Text
                                If frmAttribSelVectShape.chkVisible.CheckState = CheckState.Indeterminate Then
                                    mMap.vect.themeCollection(t).polygonsCollection(i).visible = False
                                    mMap.vect.themeCollection(t).polygonsCollection(i).pvisibleSpecified = False
                                Else
                                    mMap.vect.themeCollection(t).polygonsCollection(i).visible = frmAttribSelVectShape.chkVisible.Checked
                                End If
                                mFlModMap = True
                            End If
                        End If
                    Next
                End If
                ' Pies are the last of the five kinds. A mode matching none of the five leaves
                ' every shape unchanged and still returns True.
                If mSelModifyObj = App.SelModifyObjType.vectorial Or mSelModifyObj = App.SelModifyObjType.pie Then
                    For i = 0 To CType(mMap.vect.themeCollection(t).piesCollection, ArrayList).Count - 1
                        If Not IsNothing(mMap.vect.themeCollection(t).piesCollection(i).selected) Then
                            If mMap.vect.themeCollection(t).piesCollection(i).selected = True Then
                                mMap.vect.themeCollection(t).piesCollection(i).label = frmAttribSelVectShape.txtLabel.Text
                                If frmAttribSelVectShape.chkVisible.CheckState = CheckState.Indeterminate Then
                                    mMap.vect.themeCollection(t).piesCollection(i).visible = False
                                    mMap.vect.themeCollection(t).piesCollection(i).pvisibleSpecified = False
                                Else
                                    mMap.vect.themeCollection(t).piesCollection(i).visible = frmAttribSelVectShape.chkVisible.Checked
                                End If
                                mFlModMap = True
                            End If
                        End If
                    Next
                End If
            Next
            Return True
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Function
#End Region

#Region "Cartographic Reference Point"

#End Region  'Cartographic Reference Point

#Region "Menu Generate"
    ''' <summary>
    ''' Places the dialog next to mCurrentCursor and shows the one corner image that sits at the
    ''' cursor. On each axis, the dialog goes before the cursor when the coordinate exceeds the
    ''' dialog's size, and after it otherwise. For example, with the cursor at (500, 100) and a
    ''' 300x200 dialog, 500 &gt; 300 puts it to the left and 100 ≤ 200 puts it below. The location
    ''' is then (200, 100), with picImageTopRight shown.
    ''' </summary>
    Private Sub frmAttribGenerate_Load(sender As Object, e As EventArgs) Handles frmAttribGenerate.Load
        Try
            If mCurrentCursor.X > frmAttribGenerate.Width Then
                If mCurrentCursor.Y > frmAttribGenerate.Height Then
                    frmAttribGenerate.picImageTopLeft.Visible = False
                    frmAttribGenerate.picImageTopRight.Visible = False
                    frmAttribGenerate.picImageBottomLeft.Visible = False
                    frmAttribGenerate.picImageBottomRight.Visible = True
                    ' The dialog's bottom-right corner lands on the cursor.
                    frmAttribGenerate.Location = New Point(mCurrentCursor.X - frmAttribGenerate.Width, mCurrentCursor.Y - frmAttribGenerate.Height)
                Else
                    frmAttribGenerate.picImageTopLeft.Visible = False
                    frmAttribGenerate.picImageTopRight.Visible = True
                    frmAttribGenerate.picImageBottomLeft.Visible = False
                    frmAttribGenerate.picImageBottomRight.Visible = False
                    ' The dialog's top-right corner lands on the cursor.
                    frmAttribGenerate.Location = New Point(mCurrentCursor.X - frmAttribGenerate.Width, mCurrentCursor.Y)
                End If
            Else
                If mCurrentCursor.Y > frmAttribGenerate.Height Then
                    frmAttribGenerate.picImageTopLeft.Visible = False
                    frmAttribGenerate.picImageTopRight.Visible = False
                    frmAttribGenerate.picImageBottomLeft.Visible = True
                    frmAttribGenerate.picImageBottomRight.Visible = False
                    ' The dialog's bottom-left corner lands on the cursor.
                    frmAttribGenerate.Location = New Point(mCurrentCursor.X, mCurrentCursor.Y - frmAttribGenerate.Height)
                Else
                    frmAttribGenerate.picImageTopLeft.Visible = True
                    frmAttribGenerate.picImageTopRight.Visible = False
                    frmAttribGenerate.picImageBottomLeft.Visible = False
                    frmAttribGenerate.picImageBottomRight.Visible = False
                    ' Near the top-left, the dialog's own top-left corner is placed at the cursor.
                    frmAttribGenerate.Location = mCurrentCursor
                End If
            End If
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>
    ''' Closes only when the generation passed validation. A validation failure keeps the dialog
    ''' open with focus on the bad field, and the redraw still runs.
    ''' </summary>
    Private Sub frmAttribGenerateCmdOk(sender As Object, e As EventArgs)
        Try
            If AcceptGenerate() Then
                frmAttribGenerate.Close()
            End If
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            Me.DrawLayers(picImage, False, False, False, False, True, False, False)
            frmMdi.RefreshFileManager()
        End Try
    End Sub
    ''' <summary>
    ''' Closes without generating or redrawing. Points already added through Apply are kept.
    ''' </summary>
    Private Sub frmAttribGenerateCmdCancel(sender As Object, e As EventArgs)
        Try
            frmAttribGenerate.Close()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>
    ''' Each press runs the generation again, so pressing Apply twice adds two new points from the
    ''' same source annotation.
    ''' </summary>
    Private Sub frmAttribGenerateCmdApply(sender As Object, e As EventArgs)
        Try
            AcceptGenerate()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            Me.DrawLayers(picImage, False, False, False, False, True, False, False)
            frmMdi.RefreshFileManager()
        End Try
    End Sub
    ''' <summary>
    ''' Validates the two fields and scales them into distance and azimuth. It then computes the
    ''' destination from the point behind the current annotation, mAnnotationsCurrent(mIndAnnCur). A
    ''' new wptType is built with the destination in degrees and an elevation from the DEM, then
    ''' added next to the source point. Returns False only on a validation failure.
    ''' </summary>
    Private Function AcceptGenerate() As Boolean
        Try
            ' The emptiness checks come before IsNumeric, so a missing field shows the Required
            ' message rather than MustNumeric. Focus moves to the failing box before the message
            ' appears.
            If frmAttribGenerate.txtDistance.Text = "" Then
                frmAttribGenerate.txtDistance.Focus()
                MessageBox.Show(My.Resources.Messages.Required, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            If frmAttribGenerate.txtAzimuth.Text = "" Then
                frmAttribGenerate.txtAzimuth.Focus()
                MessageBox.Show(My.Resources.Messages.Required, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            ' IsNumeric and the later CDbl both parse with the current culture, so text accepted
            ' here also converts below.
            If Not IsNumeric(frmAttribGenerate.txtDistance.Text) Then
                frmAttribGenerate.txtDistance.Focus()
                MessageBox.Show(My.Resources.Messages.MustNumeric, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            If Not IsNumeric(frmAttribGenerate.txtAzimuth.Text) Then
                frmAttribGenerate.txtAzimuth.Focus()
                MessageBox.Show(My.Resources.Messages.MustNumeric, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            ' The typed value is multiplied by App.gDistanceScale. For example, text 2 with a
            ' scale of 1000 gives 2000.
            Dim Distance As Double = CDbl(frmAttribGenerate.txtDistance.Text) * App.gDistanceScale
            Dim Azimuth As Double
            ' The azimuth is scaled by App.gCourseScale first, and the scaled value is then passed
            ' to InverseAzimuth.
            If frmAttribGenerate.chkInverseAzimuth.Checked = True Then
                Azimuth = InverseAzimuth(CDbl(frmAttribGenerate.txtAzimuth.Text) * App.gCourseScale)
            Else
                Azimuth = CDbl(frmAttribGenerate.txtAzimuth.Text) * App.gCourseScale
            End If
            ' Only these three annotation types add a point. Any other type skips to the bounds,
            ' flag and undo steps and still returns True.
            Select Case mAnnotationsCurrent(mIndAnnCur).type
                Case AnnotationType.waypoint
                    Dim wpt As XsdGpx.wptType = App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.wptCollection(mAnnotationsCurrent(mIndAnnCur).index1)
                    ' GeoCoordRad takes longitude first, then latitude, both converted to radians,
                    ' with 0 as the third argument. A Nothing result from ComputeDestination adds
                    ' no point.
                    Dim coordDest As GeoCoordRad = ComputeDestination(New GeoCoordRad(DegToRad(wpt.lon), DegToRad(wpt.lat), 0), Azimuth, Distance, App.gGpxDatum)
                    If Not IsNothing(coordDest) Then
                        Dim wptNew As New XsdGpx.wptType
                        wptNew.lat = CDec(RadToDeg(coordDest.Latitude))
                        wptNew.lon = CDec(RadToDeg(coordDest.Longitude))
                        ' The name comes from GetNewWaypointNum on the file at
                        ' App.gGpxs.currentGpx. The point itself is added to the annotation's file
                        ' at indexF.
                        wptNew.name = GetNewWaypointNum(App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs).ToString
                        ' A result equal to NoDataElevInt16 leaves ele unset instead of storing
                        ' that value.
                        Dim ele As Short = GetElevation(coordDest, App.gDirDem, App.gDemManager, App.gPreferences.demAv.priority, App.gPreferences.demAv.interpolation)
                        If ele <> NoDataElevInt16 Then wptNew.ele = CDec(ele)
                        ' Standalone waypoints are appended at the end of the file's waypoint
                        ' list.
                        App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.wptCollection.Add(wptNew)
                    End If
                ' The source is a route point addressed by the route index (index1) and the point
                ' index (index2).
                Case AnnotationType.routewaypoint
                    Dim wpt As XsdGpx.wptType = App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.rteCollection(mAnnotationsCurrent(mIndAnnCur).index1).rteptCollection(mAnnotationsCurrent(mIndAnnCur).index2)
                    Dim coordDest As GeoCoordRad = ComputeDestination(New GeoCoordRad(DegToRad(wpt.lon), DegToRad(wpt.lat), 0), Azimuth, Distance, App.gGpxDatum)
                    If Not IsNothing(coordDest) Then
                        Dim wptNew As New XsdGpx.wptType
                        wptNew.lat = CDec(RadToDeg(coordDest.Latitude))
                        wptNew.lon = CDec(RadToDeg(coordDest.Longitude))
                        wptNew.name = GetNewWaypointNum(App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs).ToString
                        Dim ele As Short = GetElevation(coordDest, App.gDirDem, App.gDemManager, App.gPreferences.demAv.priority, App.gPreferences.demAv.interpolation)
                        If ele <> NoDataElevInt16 Then wptNew.ele = CDec(ele)
                        ' Inserted right after the source point. With index2 = 3, the new point
                        ' takes index 4, and the old points from 4 onward shift up by one.
                        App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.rteCollection(mAnnotationsCurrent(mIndAnnCur).index1).rteptCollection.Insert(mAnnotationsCurrent(mIndAnnCur).index2 + 1, wptNew)
                    End If
                ' The source is a track point addressed by track, segment and point indexes.
                ' Unlike the other two cases, no name is assigned.
                Case AnnotationType.trackpoint
                    Dim wpt As XsdGpx.wptType = App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.trkCollection(mAnnotationsCurrent(mIndAnnCur).index1).trksegCollection(mAnnotationsCurrent(mIndAnnCur).index2).trkptCollection(mAnnotationsCurrent(mIndAnnCur).index3)
                    Dim coordDest As GeoCoordRad = ComputeDestination(New GeoCoordRad(DegToRad(wpt.lon), DegToRad(wpt.lat), 0), Azimuth, Distance, App.gGpxDatum)
                    If Not IsNothing(coordDest) Then
                        Dim wptNew As New XsdGpx.wptType
                        wptNew.lat = CDec(RadToDeg(coordDest.Latitude))
                        wptNew.lon = CDec(RadToDeg(coordDest.Longitude))
                        Dim ele As Short = GetElevation(coordDest, App.gDirDem, App.gDemManager, App.gPreferences.demAv.priority, App.gPreferences.demAv.interpolation)
                        If ele <> NoDataElevInt16 Then wptNew.ele = CDec(ele)
                        ' Inserted right after the source point within the same segment, so the
                        ' segment keeps its order around it.
                        App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.trkCollection(mAnnotationsCurrent(mIndAnnCur).index1).trksegCollection(mAnnotationsCurrent(mIndAnnCur).index2).trkptCollection.Insert(mAnnotationsCurrent(mIndAnnCur).index3 + 1, wptNew)
                    End If
            End Select
            ' Runs after the Select whether or not a point was added, so SetGpxBounds receives the
            ' file's gpxs in its current state.
            With App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF)
                SetGpxBounds(.gpxs)
                ' The file is marked modified even when ComputeDestination returned Nothing and no
                ' point was added.
                App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).flModGpx = True
                FunctionsGpx.UndoRedoMemoAction()
                frmMdi.StatusBarGpx()
                Return True
            End With
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Function
    ''' <summary>
    ''' Closes frmAttribGenerate when AcceptCooGenWaypoint returns True. The Finally block always
    ''' updates the GPX status bar, calls SetMenuMdi(True), redraws, refreshes the file manager and
    ''' resets the cursor, even when the dialog stays open.
    ''' </summary>
    Private Sub frmAttribCooGenWaypointCmdOk(sender As Object, e As EventArgs)
        Try
            If AcceptCooGenWaypoint() Then
                frmAttribGenerate.Close()
            End If
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            frmMdi.StatusBarGpx()
            frmMdi.SetMenuMdi(True)
            Me.DrawLayers(picImage, False, False, False, False, True, False, False)
            frmMdi.RefreshFileManager()
            ' Reset in Finally, so the form's cursor returns to Cursors.Default whether or not the
            ' dialog closed.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region
End Class
