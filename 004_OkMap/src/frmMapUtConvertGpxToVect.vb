' Converts the waypoints, routes and tracks of the loaded GPX files into vector objects of the map
' in mMap, putting each kind into a theme named by the user. The Convert handler first counts the
' eligible objects using the same filters it later converts with, asks for confirmation, then
' walks the files again. On that second pass it shifts each coordinate from the GPX datum to the
' map datum and projects it. The Cancel button sets mStop, which the conversion loop checks after
' Application.DoEvents before each object; an abort jumps to the shared ending, which recomputes
' the map bounds, flags the map as modified and redraws. The three checkboxes only enable or
' disable their theme-name text boxes.
Imports Cartography
Imports Cartography.FunctionsCoord
Imports Cartography.XsdMap
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports Cartography.Functions
Imports System.Resources
Imports WinForm

Friend Class frmMapUtConvertGpxToVect
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' <summary>
    ''' Map that receives the new themes and objects and supplies the target datum and projection;
    ''' it must be assigned before Convert is clicked, because the handler dereferences it without a
    ''' check.
    ''' </summary>
    Friend mMap As map
    ''' <summary>
    ''' Set True at the end of every conversion run, aborted runs included, because objects added
    ''' before an abort stay in the map.
    ''' </summary>
    Friend mFlModMap As Boolean = False

    ''' <summary>
    ''' Cancellation flag shared by cmdCancel_Click and the conversion loop; it is cleared again
    ''' just before each conversion starts, so an earlier abort cannot stop a new run.
    ''' </summary>
    Private mStop As Boolean

    Public Sub New()
        MyBase.New()

        mStop = False

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Runs after InitializeComponent because it adjusts controls that must already exist.
        FunctionsResolution.ResizeFormResolution(Me, 100)

        FunctionsTheme.LoadTheme(Me, gPreferences.general.theme)

    End Sub

    Private Sub frmMapUtConvertGpxToVect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Restores the saved window layout; Closing saves it with the same empty key argument,
            ' so the two calls stay paired.
            FunctionsFrm.LoadLayout(Me, "")

            ' Cancel stays hidden until a conversion runs, and the alert colour marks it as the
            ' stop action.
            cmdCancel.ForeColor = FunctionsTheme.GetAlertColor(gPreferences.general.theme)

        Catch ex As Exception
            ' Errors are fatal here: after the error is reported, End terminates the whole
            ' application, not just this form.
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmMapUtConvertGpxToVect_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing
        Try
            ' Saves the layout that Load restores the next time the form opens.
            FunctionsFrm.SaveLayout(Me, "")
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Works in two passes over the same filters: the first only counts objects for the
    ''' confirmation and the progress bar, the second builds the vector objects. Both passes must
    ''' keep identical conditions, or the progress bar will not end at its maximum.
    ''' </summary>
    Private Sub cmdConvert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConvert.Click
        Dim cnt As Integer
        Dim idTheme As Integer

        Try

            cnt = 0
            ' A missing or empty file collection ends the handler before any UI change or datum
            ' lookup.
            If IsNothing(gGpxs.gpxFileCollection) OrElse gGpxs.gpxFileCollection.Count = 0 Then
                MessageBox.Show(My.Resources.Messages.NothingToConvert, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            For p As Integer = 0 To gGpxs.gpxFileCollection.Count - 1
                Dim mGpx As XsdGpx.gpx = gGpxs.gpxFileCollection.Item(p).gpxs
                ' With optFileSelected unchecked every file is used; otherwise only the file at
                ' index gGpxs.currentGpx is used. For example, with 3 files and currentGpx = 1,
                ' only the second file is counted.
                If optFileSelected.Checked = False Or p = gGpxs.currentGpx Then
                    If chkWaypoints.Checked Then
                        For i As Integer = 0 To mGpx.wptCollection.Count - 1
                            ' Or evaluates both operands, so the AndAlso chain inside the brackets
                            ' is what keeps the extensions from being read when optSelected is
                            ' unchecked. A selected value of Nothing counts as unselected.
                            If Not optSelected.Checked Or (optSelected.Checked AndAlso Not IsNothing(mGpx.wptCollection.Item(i).extensions.wptoptions.selected) AndAlso mGpx.wptCollection.Item(i).extensions.wptoptions.selected = True) Then
                                cnt = cnt + 1
                            End If
                        Next
                    End If
                    If chkRoutes.Checked Then
                        For i As Integer = 0 To mGpx.rteCollection.Count - 1
                            If Not optSelected.Checked Or (optSelected.Checked AndAlso Not IsNothing(mGpx.rteCollection.Item(i).extensions.rteoptions.selected) AndAlso mGpx.rteCollection.Item(i).extensions.rteoptions.selected = True) Then
                                cnt = cnt + 1
                            End If
                        Next
                    End If
                    If chkTracks.Checked Then
                        For i As Integer = 0 To mGpx.trkCollection.Count - 1
                            ' Tracks test the selected value directly as a Boolean instead of
                            ' comparing it with True; the result is the same.
                            If Not optSelected.Checked Or (optSelected.Checked AndAlso Not IsNothing(mGpx.trkCollection.Item(i).extensions.trkoptions.selected) AndAlso mGpx.trkCollection.Item(i).extensions.trkoptions.selected) Then
                                cnt = cnt + 1
                            End If
                        Next
                    End If
                End If
            Next

            ' Example: 2 selected waypoints and 1 selected route give cnt = 3, so "{0}" in the
            ' prompt becomes "3". Any answer other than Yes leaves the map untouched.
            If cnt > 0 Then
                Dim question As String = My.Resources.Messages.ObjectsToConvert
                If MessageBox.Show(question.Replace("{0}", cnt.ToString), Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then
                    Exit Sub
                End If
            Else
                ' Reached when files exist but the filters match nothing, for example when every
                ' object type is unchecked.
                MessageBox.Show(My.Resources.Messages.NothingToConvert, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' The form switches to running mode, with only Cancel visible, so Convert and Close
            ' cannot be clicked again while DoEvents lets clicks through.
            Me.Cursor = Cursors.WaitCursor
            proStatus.Visible = True
            proStatus.Value = 0
            ' The second pass adds exactly one step per counted object, so the bar reaches cnt on
            ' a run that completes.
            proStatus.Maximum = cnt
            cmdCancel.Visible = True
            cmdConvert.Visible = False
            cmdClose.Visible = False
            Me.Refresh()

            mStop = False

            'fem el canvi

            'Get datum
            Dim datumUs As New XsdDatums.datumType
            ' Gets the map's datum record by its id; it is the target of every ConvDatum call and
            ' the ellipsoid for ProjectionForward.
            datumUs = Cartography.FunctionsXml.GetDatumById(Cartography.App.gDatums, mMap.datum.idDatum)

            For p As Integer = 0 To gGpxs.gpxFileCollection.Count - 1
                Dim mGpx As XsdGpx.gpx = gGpxs.gpxFileCollection.Item(p).gpxs

                If optFileSelected.Checked = False Or p = gGpxs.currentGpx Then
                    If chkWaypoints.Checked Then
                        'assegurem lexistencia dun tema amb aquest nom
                        idTheme = FunctionsVect.GetThemeNum(mMap, txtThmWpt.Text, gPreferences.vectorial.nameMaxLen)

                        If idTheme = -1 Then
                            Dim newTheme As New XsdMap.themeType
                            newTheme.desc = txtThmWpt.Text
                            newTheme.labelvis = True
                            newTheme.shapevis = True
                            mMap.vect.themeCollection.Add(newTheme)
                            idTheme = mMap.vect.themeCollection.Count - 1
                        End If

                        For i As Integer = 0 To mGpx.wptCollection.Count - 1
                            If Not optSelected.Checked Or (optSelected.Checked AndAlso Not IsNothing(mGpx.wptCollection.Item(i).extensions.wptoptions.selected) AndAlso mGpx.wptCollection.Item(i).extensions.wptoptions.selected = True) Then
                                ' DoEvents processes pending clicks so cmdCancel_Click can set
                                ' mStop. The flag is checked before an object is started, so every
                                ' object already added to the map is complete.
                                Application.DoEvents()
                                If mStop = True Then
                                    GoTo ConvertEnd
                                End If
                                proStatus.Value += 1

                                ' The points and pies options are tested separately. If both were
                                ' checked, one waypoint would yield both shapes for a single
                                ' progress step.
                                If optPoints.Checked Then
                                    Dim newPoint As New XsdMap.pointType
                                    ' Each checked option overwrites the label, so the last one
                                    ' wins. If none is checked, the label keeps its default.
                                    If optName.Checked Then
                                        newPoint.label = mGpx.wptCollection.Item(i).name
                                    End If
                                    If optDesc.Checked Then
                                        newPoint.label = mGpx.wptCollection.Item(i).desc
                                    End If
                                    If optCmt.Checked Then
                                        newPoint.label = mGpx.wptCollection.Item(i).cmt
                                    End If

                                    ' Degrees are converted to radians and passed longitude first,
                                    ' with height 0. The coordinate is moved from gGpxDatum to the
                                    ' map datum and then projected into the map's projection,
                                    ' giving Cartesian meters.
                                    Dim point As CartMeters = ConvDatum(New GeoCoordRad(DegToRad(Convert.ToDouble(mGpx.wptCollection.Item(i).lon)), DegToRad(Convert.ToDouble(mGpx.wptCollection.Item(i).lat)), 0), gGpxDatum, datumUs).ProjectionForward(datumUs, mMap.projectionPreset.projection)

                                    newPoint.x = point.X
                                    newPoint.y = point.Y

                                    mMap.vect.themeCollection.Item(idTheme).pointsCollection.Add(newPoint)
                                End If

                                If optPies.Checked Then
                                    Dim newPie As New XsdMap.pieType
                                    If optName.Checked Then
                                        newPie.label = mGpx.wptCollection.Item(i).name
                                    End If
                                    If optDesc.Checked Then
                                        newPie.label = mGpx.wptCollection.Item(i).desc
                                    End If
                                    If optCmt.Checked Then
                                        newPie.label = mGpx.wptCollection.Item(i).cmt
                                    End If

                                    Dim center As CartMeters = ConvDatum(New GeoCoordRad(DegToRad(Convert.ToDouble(mGpx.wptCollection.Item(i).lon)), DegToRad(Convert.ToDouble(mGpx.wptCollection.Item(i).lat)), 0), gGpxDatum, datumUs).ProjectionForward(datumUs, mMap.projectionPreset.projection)

                                    ' Only the centre comes from the waypoint; every other pie
                                    ' setting below comes from the preferences.
                                    newPie.point.x = center.X
                                    newPie.point.y = center.Y

                                    ' Preferences hold the angles in degrees, but the pie stores
                                    ' radians, so 90 degrees becomes about 1.5708.
                                    newPie.startAngle = DegToRad(gPreferences.vectorial.pie.startAngleDeg)
                                    newPie.totAngle = DegToRad(gPreferences.vectorial.pie.totAngleDeg)
                                    newPie.ray = gPreferences.vectorial.pie.ray
                                    newPie.circles = gPreferences.vectorial.pie.circles
                                    newPie.parts = gPreferences.vectorial.pie.parts

                                    mMap.vect.themeCollection.Item(idTheme).piesCollection.Add(newPie)
                                End If
                            End If

                        Next

                    End If

                    'ponemos en el tema las rutas
                    If chkRoutes.Checked Then
                        'assegurem lexistencia dun tema amb aquest nom
                        idTheme = FunctionsVect.GetThemeNum(mMap, txtThmRte.Text, gPreferences.vectorial.nameMaxLen)

                        If idTheme = -1 Then
                            Dim newTheme As New XsdMap.themeType
                            newTheme.desc = txtThmRte.Text
                            newTheme.labelvis = True
                            newTheme.shapevis = True
                            mMap.vect.themeCollection.Add(newTheme)
                            idTheme = mMap.vect.themeCollection.Count - 1
                        End If

                        ' Working state for closing polygons: the index of the part to close and a
                        ' copy of its first vertex.
                        Dim retPntFirstPoint As XsdMap.pntType = Nothing
                        Dim retIndexFirstPart As Integer = -1


                        For i As Integer = 0 To mGpx.rteCollection.Count - 1
                            If Not optSelected.Checked Or (optSelected.Checked AndAlso Not IsNothing(mGpx.rteCollection.Item(i).extensions.rteoptions.selected) AndAlso mGpx.rteCollection.Item(i).extensions.rteoptions.selected = True) Then
                                Application.DoEvents()
                                If mStop = True Then
                                    GoTo ConvertEnd
                                End If
                                proStatus.Value += 1

                                If optPolylines.Checked Then
                                    Dim newRoute As New XsdMap.polyLineType
                                    ' Routes test the label options in the reverse order of
                                    ' waypoints, so here name overrides desc and desc overrides
                                    ' cmt.
                                    If optCmt.Checked Then
                                        newRoute.label = mGpx.rteCollection.Item(i).cmt
                                    End If
                                    If optDesc.Checked Then
                                        newRoute.label = mGpx.rteCollection.Item(i).desc
                                    End If
                                    If optName.Checked Then
                                        newRoute.label = mGpx.rteCollection.Item(i).name
                                    End If
                                    ' The object is added first and its index is taken as Count -
                                    ' 1, which relies on Add appending at the end; later points
                                    ' are reached through that index.
                                    mMap.vect.themeCollection(idTheme).polyLinesCollection.Add(newRoute)

                                    Dim idPlain As Integer = mMap.vect.themeCollection(idTheme).polyLinesCollection.Count - 1

                                    'insertem la primera part (no multi)
                                    Dim newPart As New XsdMap.partType
                                    mMap.vect.themeCollection(idTheme).polyLinesCollection(idPlain).partsCollection.Add(newPart)
                                    Dim idPart As Integer = mMap.vect.themeCollection(idTheme).polyLinesCollection(idPlain).partsCollection.Count - 1

                                    For rtepts As Integer = 0 To mGpx.rteCollection.Item(i).rteptCollection.Count - 1
                                        Dim point As CartMeters = ConvDatum(New GeoCoordRad(DegToRad(Convert.ToDouble(mGpx.rteCollection.Item(i).rteptCollection.Item(rtepts).lon)), DegToRad(Convert.ToDouble(mGpx.rteCollection.Item(i).rteptCollection.Item(rtepts).lat)), 0), gGpxDatum, datumUs).ProjectionForward(datumUs, mMap.projectionPreset.projection)

                                        Dim newPoint As New XsdMap.pntType
                                        newPoint.x = point.X
                                        newPoint.y = point.Y

                                        mMap.vect.themeCollection(idTheme).polyLinesCollection(idPlain).partsCollection(idPart).Add(newPoint)
                                    Next
                                End If

                                If optPolygons.Checked Then
                                    Dim newRoute As New XsdMap.polygonType
                                    If optCmt.Checked Then
                                        newRoute.label = mGpx.rteCollection.Item(i).cmt
                                    End If
                                    If optDesc.Checked Then
                                        newRoute.label = mGpx.rteCollection.Item(i).desc
                                    End If
                                    If optName.Checked Then
                                        newRoute.label = mGpx.rteCollection.Item(i).name
                                    End If
                                    mMap.vect.themeCollection(idTheme).polygonsCollection.Add(newRoute)

                                    Dim idPlain As Integer = mMap.vect.themeCollection(idTheme).polygonsCollection.Count - 1

                                    'insertem la primera part (no multi)
                                    Dim newPart As New XsdMap.partType
                                    mMap.vect.themeCollection(idTheme).polygonsCollection(idPlain).partsCollection.Add(newPart)
                                    Dim idPart As Integer = mMap.vect.themeCollection(idTheme).polygonsCollection(idPlain).partsCollection.Count - 1

                                    ' Reset for each route, so a closing vertex never carries over
                                    ' from the previous route.
                                    retIndexFirstPart = idPart
                                    retPntFirstPoint = Nothing

                                    For rtepts As Integer = 0 To mGpx.rteCollection.Item(i).rteptCollection.Count - 1
                                        Dim point As CartMeters = ConvDatum(New GeoCoordRad(DegToRad(Convert.ToDouble(mGpx.rteCollection.Item(i).rteptCollection.Item(rtepts).lon)), DegToRad(Convert.ToDouble(mGpx.rteCollection.Item(i).rteptCollection.Item(rtepts).lat)), 0), gGpxDatum, datumUs).ProjectionForward(datumUs, mMap.projectionPreset.projection)

                                        Dim newPoint As New XsdMap.pntType
                                        newPoint.x = point.X
                                        newPoint.y = point.Y

                                        mMap.vect.themeCollection(idTheme).polygonsCollection(idPlain).partsCollection(idPart).Add(newPoint)

                                        ' A separate pntType copy is stored, so the closing vertex
                                        ' is a distinct object from the first vertex already in
                                        ' the part.
                                        If IsNothing(retPntFirstPoint) Then
                                            retPntFirstPoint = New XsdMap.pntType
                                            retPntFirstPoint.x = newPoint.x
                                            retPntFirstPoint.y = newPoint.y
                                        End If
                                    Next

                                    ' Example: route points A, B, C produce the part A, B, C, A. A
                                    ' route with no points leaves an empty part and gets no
                                    ' closing vertex.
                                    If Not IsNothing(retPntFirstPoint) Then
                                        '1a vez llevo primer punto al último para cerrar el polígono.
                                        mMap.vect.themeCollection(idTheme).polygonsCollection(idPlain).partsCollection(retIndexFirstPart).Add(retPntFirstPoint)
                                    End If

                                End If
                            End If
                        Next
                    End If

                    'ponemos el tema las tracks
                    If chkTracks.Checked Then
                        'assegurem lexistencia dun tema amb aquest nom
                        idTheme = FunctionsVect.GetThemeNum(mMap, txtThmTrk.Text, gPreferences.vectorial.nameMaxLen)

                        If idTheme = -1 Then
                            Dim newTheme As New XsdMap.themeType
                            newTheme.desc = txtThmTrk.Text
                            newTheme.labelvis = True
                            newTheme.shapevis = True
                            mMap.vect.themeCollection.Add(newTheme)
                            idTheme = mMap.vect.themeCollection.Count - 1
                        End If

                        ' Closing state for track polygons; it is declared for each file, but
                        ' reset for each track below.
                        Dim retPntFirstPoint As XsdMap.pntType = Nothing
                        Dim retIndexFirstPart As Integer = -1

                        For i As Integer = 0 To mGpx.trkCollection.Count - 1
                            If Not optSelected.Checked Or (optSelected.Checked AndAlso Not IsNothing(mGpx.trkCollection.Item(i).extensions.trkoptions.selected) AndAlso mGpx.trkCollection.Item(i).extensions.trkoptions.selected) Then
                                Application.DoEvents()
                                If mStop Then
                                    GoTo ConvertEnd
                                End If
                                proStatus.Value += 1

                                If optPolylines.Checked Then
                                    Dim newTrack As New XsdMap.polyLineType
                                    If optCmt.Checked Then
                                        newTrack.label = mGpx.trkCollection.Item(i).cmt
                                    End If
                                    If optDesc.Checked Then
                                        newTrack.label = mGpx.trkCollection.Item(i).desc
                                    End If
                                    If optName.Checked Then
                                        newTrack.label = mGpx.trkCollection.Item(i).name
                                    End If

                                    mMap.vect.themeCollection(idTheme).polyLinesCollection.Add(newTrack)
                                    Dim idPlain As Integer = mMap.vect.themeCollection(idTheme).polyLinesCollection.Count - 1

                                    'por cada trkseg añadimos una part
                                    For trksegs As Integer = 0 To mGpx.trkCollection.Item(i).trksegCollection.Count - 1
                                        Dim newPart As New XsdMap.partType
                                        mMap.vect.themeCollection(idTheme).polyLinesCollection(idPlain).partsCollection.Add(newPart)
                                        Dim idPart As Integer = mMap.vect.themeCollection(idTheme).polyLinesCollection(idPlain).partsCollection.Count - 1

                                        For trkpts As Integer = 0 To mGpx.trkCollection.Item(i).trksegCollection.Item(trksegs).trkptCollection.Count - 1
                                            Dim point As CartMeters = ConvDatum(New GeoCoordRad(DegToRad(Convert.ToDouble(mGpx.trkCollection.Item(i).trksegCollection.Item(trksegs).trkptCollection.Item(trkpts).lon)), DegToRad(Convert.ToDouble(mGpx.trkCollection.Item(i).trksegCollection.Item(trksegs).trkptCollection.Item(trkpts).lat)), 0), gGpxDatum, datumUs).ProjectionForward(datumUs, mMap.projectionPreset.projection)

                                            Dim newPoint As New XsdMap.pntType
                                            newPoint.x = point.X
                                            newPoint.y = point.Y

                                            mMap.vect.themeCollection(idTheme).polyLinesCollection(idPlain).partsCollection(idPart).Add(newPoint)
                                        Next
                                    Next
                                End If

                                If optPolygons.Checked Then
                                    Dim newTrack As New XsdMap.polygonType
                                    If optCmt.Checked Then
                                        newTrack.label = mGpx.trkCollection.Item(i).cmt
                                    End If
                                    If optDesc.Checked Then
                                        newTrack.label = mGpx.trkCollection.Item(i).desc
                                    End If
                                    If optName.Checked Then
                                        newTrack.label = mGpx.trkCollection.Item(i).name
                                    End If

                                    mMap.vect.themeCollection(idTheme).polygonsCollection.Add(newTrack)

                                    Dim idPlain As Integer = mMap.vect.themeCollection(idTheme).polygonsCollection.Count - 1

                                    ' Reset once for each track, not for each segment, so the
                                    ' closing vertex is the first point of the track's first
                                    ' non-empty segment.
                                    retPntFirstPoint = Nothing

                                    'por cada trkseg añadimos una part
                                    For trksegs As Integer = 0 To mGpx.trkCollection.Item(i).trksegCollection.Count - 1
                                        Dim newPart As New XsdMap.partType
                                        mMap.vect.themeCollection(idTheme).polygonsCollection(idPlain).partsCollection.Add(newPart)
                                        Dim idPart As Integer = mMap.vect.themeCollection(idTheme).polygonsCollection(idPlain).partsCollection.Count - 1

                                        ' Overwritten for every segment, so after the loop it
                                        ' holds the index of the track's last part.
                                        retIndexFirstPart = idPart

                                        For trkpts As Integer = 0 To mGpx.trkCollection.Item(i).trksegCollection.Item(trksegs).trkptCollection.Count - 1
                                            Dim point As CartMeters = ConvDatum(New GeoCoordRad(DegToRad(Convert.ToDouble(mGpx.trkCollection.Item(i).trksegCollection.Item(trksegs).trkptCollection.Item(trkpts).lon)), DegToRad(Convert.ToDouble(mGpx.trkCollection.Item(i).trksegCollection.Item(trksegs).trkptCollection.Item(trkpts).lat)), 0), gGpxDatum, datumUs).ProjectionForward(datumUs, mMap.projectionPreset.projection)

                                            Dim newPoint As New XsdMap.pntType
                                            newPoint.x = point.X
                                            newPoint.y = point.Y

                                            mMap.vect.themeCollection(idTheme).polygonsCollection(idPlain).partsCollection(idPart).Add(newPoint)

                                            If IsNothing(retPntFirstPoint) Then
                                                retPntFirstPoint = New XsdMap.pntType
                                                retPntFirstPoint.x = newPoint.x
                                                retPntFirstPoint.y = newPoint.y
                                            End If
                                        Next
                                    Next
                                    ' Example: segments [A,B] and [C,D] produce part 0 = A, B and
                                    ' part 1 = C, D, A. The first vertex of the track is appended
                                    ' to the last part created.
                                    If Not IsNothing(retPntFirstPoint) Then
                                        '1a vez llevo primer punto al último para cerrar el polígono.
                                        mMap.vect.themeCollection(idTheme).polygonsCollection(idPlain).partsCollection(retIndexFirstPart).Add(retPntFirstPoint)
                                    End If

                                End If
                            End If
                        Next
                    End If
                End If
            Next

' Shared ending, reached when the loops finish or through GoTo on cancel; the bounds are
' recomputed from all the vector content now in the map.
ConvertEnd:
            'Establim rectangle del mapa
            FunctionsVect.SetVectBounds(mMap)

            'Actualitzem indicador de cambios
            mFlModMap = True

            ' Refreshes the main window's menus, map drawing and file manager so they show the
            ' added themes.
            frmMdi.SetMenuMdi(True)
            frmMdi.DrawMapForms(False, True, False, False, False, False, False, Nothing)
            frmMdi.RefreshFileManager()

            ' Restores the idle layout, with Convert and Close visible and Cancel hidden, whether
            ' the run finished or was aborted.
            proStatus.Visible = False
            cmdCancel.Visible = False
            cmdConvert.Visible = True
            cmdClose.Visible = True
            Me.Refresh()
            Me.Cursor = Cursors.Default

            ' mStop is still True only when the loop was left through the cancel jump.
            If mStop = True Then
                MessageBox.Show(My.Resources.Messages.OperationAborted, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show(My.Resources.Messages.ConvertOk, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            ' Any exception during counting or conversion ends the application after reporting;
            ' objects added before the failure are not removed.
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Try
            ' Close raises Closing, which saves the layout.
            Me.Close()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            ' Only raises the flag; the conversion loop sees it at its next DoEvents check, after
            ' the current object is finished.
            mStop = True
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub chkWaypoints_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkWaypoints.CheckedChanged
        Try
            ' The theme name box is only read when its checkbox is checked, so it is disabled
            ' otherwise; the same pattern applies to routes and tracks.
            If chkWaypoints.Checked Then
                txtThmWpt.Enabled = True
            Else
                txtThmWpt.Enabled = False
            End If

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub chkRoutes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRoutes.CheckedChanged
        Try
            ' Controls txtThmRte, which names the theme that receives routes.
            If chkRoutes.Checked Then
                txtThmRte.Enabled = True
            Else
                txtThmRte.Enabled = False
            End If

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub chkTracks_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTracks.CheckedChanged
        Try
            ' Controls txtThmTrk, which names the theme that receives tracks.
            If chkTracks.Checked Then
                txtThmTrk.Enabled = True
            Else
                txtThmTrk.Enabled = False
            End If

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

End Class
