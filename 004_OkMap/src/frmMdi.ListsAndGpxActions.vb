' Menu handlers on the main MDI form cover four areas: GPX index and list windows, reference
' lists, track statistics, and moving data between loaded GPX files with undo and redo. Most
' handlers create a child form, give it global App state, and show it as a floating docked window
' through VisualizzaForm. Copy and move work on App.gGpxs, taking selected waypoints, routes and
' tracks from every other loaded file into the current one. Each change then recomputes bounds,
' sets the modified flag, records an undo step and refreshes the status bar, menus, maps and file
' manager. Undo and redo move App.gRedoInd around a ring of slots 0 to 14 and reload GPX, toponym
' and photo data from the snapshot files for that slot.
Imports Cartography
Imports WeifenLuo.WinFormsUI.Docking

Partial Friend Class frmMdi
    Inherits WinForm.FormPlus

#Region " Menu Gpx "
    ''' <summary>
    ''' Shows the index dialog modally and disposes it. The Finally block then redraws the map forms
    ''' with only the first flag set and refreshes the file manager, whatever the dialog returned.
    ''' </summary>
    Friend Sub MenuGpxsIndex()
        Try

            Dim frm As New frmMdiGpxsIndex

            frm.ShowDialog()
            frm.Dispose()

        Catch ex As Exception

            ' Every handler here uses this pattern: any exception is reported through
            ' App.FatalError, and End then stops the whole application, so nothing tries to
            ' recover or roll back.
            App.FatalError(New WinForm.ErrorMessage(ex))
            End

        Finally

            DrawMapForms(True, False, False, False, False, False, False, Nothing)

            RefreshFileManager()

            Cursor = Cursors.Default

        End Try
    End Sub
    Private Sub mnuListGpxs_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuListGpxs.Click
        MenuListGpxs()
    End Sub
    ''' <summary>
    ''' Needs App.gIndexedGpxs to exist. When it is Nothing, the user gets an information message
    ''' and no list window opens.
    ''' </summary>
    Friend Sub MenuListGpxs()
        Try

            Cursor = Cursors.WaitCursor

            If IsNothing(App.gIndexedGpxs) Then
                ' The cursor is reset before the message box so the wait cursor is not shown while
                ' the user reads it. The Finally block resets it again on every path.
                Cursor = Cursors.Default
                MessageBox.Show(My.Resources.Messages.NoGpxIndexed, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ' Both mMap and mGeoCoordRad are Nothing here. MenuListGpxsByPosition opens the same
            ' form but passes a reference point.
            Dim frm As New frmMdiGpxsList With {
                        .mMap = Nothing,
                        .mGeoCoordRad = Nothing
                          }

            ' The list opens as a floating window in DockPanel1 with this form as owner. It is not
            ' modal, so control returns at once.
            VisualizzaForm(frm, DockPanel1, DockState.Float, Me, True)

        Catch ex As Exception

            App.FatalError(New WinForm.ErrorMessage(ex))
            End

        Finally

            Cursor = Cursors.Default

        End Try
    End Sub
    Private Sub mnuListGpxsByPosition_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuListGpxsByPosition.Click
        MenuListGpxsByPosition()
    End Sub
    ''' <summary>
    ''' Has the same index check as MenuListGpxs, then asks the user for a point and opens the list
    ''' with that point as its reference coordinate.
    ''' </summary>
    Friend Sub MenuListGpxsByPosition()
        Try

            Cursor = Cursors.WaitCursor

            If IsNothing(App.gIndexedGpxs) Then
                Cursor = Cursors.Default
                MessageBox.Show(My.Resources.Messages.NoGpxIndexed, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            Dim frmC As New frmSelectCoord
            With frmC
                ' The reference datum is the GPX datum, while display uses the application's
                ' default datum and projection. The chosen point comes back in mLongitudeRad and
                ' mLatitudeRad, in radians.
                .mDatumRif = App.gGpxDatum
                .mDatumMet = App.gDefDatum
                .mProjectionMet = App.gDefProjection
                ' Double.MinValue is a sentinel. If the dialog leaves either coordinate at this
                ' value, no list window is opened.
                .mLongitudeRad = Double.MinValue
                .mLatitudeRad = Double.MinValue
                .ShowDialog()
            End With
            ' Both coordinates must have changed from the sentinel. The point is built with 0 as
            ' its third value.
            If frmC.mLongitudeRad <> Double.MinValue And frmC.mLatitudeRad <> Double.MinValue Then
                Dim frm As New frmMdiGpxsList With {
                        .mMap = Nothing,
                        .mGeoCoordRad = New FunctionsCoord.GeoCoordRad(frmC.mLongitudeRad, frmC.mLatitudeRad, 0)
                          }
                VisualizzaForm(frm, DockPanel1, DockState.Float, Me, True)
            End If

        Catch ex As Exception

            App.FatalError(New WinForm.ErrorMessage(ex))
            End

        Finally

            Cursor = Cursors.Default

        End Try
    End Sub
    ''' <summary>
    ''' Picks a point with the same coordinate dialog and sentinel check as MenuListGpxsByPosition,
    ''' then writes it into photos. It never sets a wait cursor, so it has no Finally block.
    ''' </summary>
    Private Sub mnuUtGeotagPhotos_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuUtGeotagPhotos.Click
        Try
            ' The point is chosen as for the list of GPX files by position.
            Dim frmC As New frmSelectCoord With {.mDatumRif = App.gGpxDatum, .mDatumMet = App.gDefDatum, .mProjectionMet = App.gDefProjection,
                                                 .mLongitudeRad = Double.MinValue, .mLatitudeRad = Double.MinValue}
            frmC.ShowDialog()
            If frmC.mLongitudeRad <> Double.MinValue And frmC.mLatitudeRad <> Double.MinValue Then
                GeotagPhotos(New FunctionsCoord.GeoCoordRad(frmC.mLongitudeRad, frmC.mLatitudeRad, 0))
            End If
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>Writes a point (in gGpxDatum, WGS84) as the GPS position of the JPEG files the user chooses.</summary>
    Friend Sub GeotagPhotos(ByVal lGeo As FunctionsCoord.GeoCoordRad)
        ' The filter accepts .jpg and .jpeg, and Multiselect lets the user pick many files. Any
        ' result other than OK leaves without touching a file.
        Using lDialog As New OpenFileDialog With {.Filter = "JPEG (*.jpg, *.jpeg)|*.jpg;*.jpeg", .Multiselect = True}
            If lDialog.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            ' Every chosen file gets the same position, longitude first and then latitude, each
            ' converted from radians to degrees. For example, 0.2 rad becomes about 11.459°.
            For Each lFile As String In lDialog.FileNames
                ImgFreeimage.FunctionsFreeimage.SetJpegGpsPosition(lFile, Functions.RadToDeg(lGeo.Longitude), Functions.RadToDeg(lGeo.Latitude))
            Next
        End Using
    End Sub
#End Region
#Region " Menu Iscellanee "
    Private Sub mnuListDatum_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuListDatum.Click
        MenuListDatum()
    End Sub
    Friend Sub MenuListDatum()
        Try

            Cursor = Cursors.WaitCursor

            ' Like the other reference lists in this region, the datum list is shown non-modally
            ' as a floating docked window.
            Dim frm As New frmListDatums

            VisualizzaForm(frm, DockPanel1, DockState.Float, Me, True)

        Catch ex As Exception

            App.FatalError(New WinForm.ErrorMessage(ex))
            End

        Finally

            Cursor = Cursors.Default

        End Try
    End Sub
    Private Sub mnuListProjectionsPresets_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuListProjectionsPresets.Click
        MenuListProjectionsPresets()
    End Sub
    Friend Sub MenuListProjectionsPresets()
        Try

            Cursor = Cursors.WaitCursor

            Dim frm As New frmListProjectionPresets

            VisualizzaForm(frm, DockPanel1, DockState.Float, Me, True)

        Catch ex As Exception

            App.FatalError(New WinForm.ErrorMessage(ex))
            End

        Finally

            Cursor = Cursors.Default

        End Try
    End Sub
    Private Sub mnuListMapsServers_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuListMapsServers.Click
        MenuListMapsServers()
    End Sub
    ''' <summary>
    ''' Opens the map server list as a modal dialog over the global App.gMapsServers, with mChoose
    ''' and mOnlyCanSave both False. Afterwards the Finally block refreshes the file manager.
    ''' </summary>
    Friend Sub MenuListMapsServers()
        Try
            Dim frmlist As New frmListMapsServers
            With frmlist
                .mMapsServers = App.gMapsServers
                .mDatumMet = App.gDefDatum
                .mProjectionMet = App.gDefProjection
                .mChoose = False
                .mOnlyCanSave = False
                .ShowDialog()
            End With

        Catch ex As Exception

            App.FatalError(New WinForm.ErrorMessage(ex))
            End

        Finally

            RefreshFileManager()

            Cursor = Cursors.Default

        End Try
    End Sub
    Private Sub mnuListConversionUnits_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuListConversionUnits.Click
        MenuListConversionUnits()
    End Sub
    Friend Sub MenuListConversionUnits()
        Try

            Cursor = Cursors.WaitCursor

            Dim frm As New frmListConversionUnits

            VisualizzaForm(frm, DockPanel1, DockState.Float, Me, True)

        Catch ex As Exception

            App.FatalError(New WinForm.ErrorMessage(ex))
            End

        Finally

            Cursor = Cursors.Default

        End Try
    End Sub
#End Region
#Region " Tracks "
    ''' <summary>
    ''' Makes two passes over all files. The first counts the tracks to size the array, and the
    ''' second fills it. Both passes walk files and tracks in the same order, so indices 0 to
    ''' count-1 are each filled once. For example, files with 2 and 3 tracks give count 5: the first
    ''' file's tracks go to slots 0–1 and the second's to slots 2–4.
    ''' </summary>
    Private Sub mnuGpxTracksStatistics_Click(sender As Object, e As EventArgs) Handles mnuGpxTracksStatistics.Click
        Try
            Dim count As Integer = 0
            For iFilGpx As Integer = 0 To App.gGpxs.gpxFileCollection.Count - 1
                With App.gGpxs.gpxFileCollection(iFilGpx)
                    For iTrk As Integer = 0 To .gpxs.trkCollection.Count - 1
                        count += 1
                    Next
                End With
            Next
            Dim frm As New frmAttribTrackStats()
            With frm
                ' A VB array declared with upper bound count-1 holds count elements. With no
                ' tracks at all, the upper bound is -1 and the array is empty.
                .mTrks = New XsdGpx.trkType(count - 1) {}
                ' count is reused as the write index for the second pass, so it must restart at
                ' zero.
                count = 0
                For iFilGpx As Integer = 0 To App.gGpxs.gpxFileCollection.Count - 1
                    With App.gGpxs.gpxFileCollection(iFilGpx)
                        For iTrk As Integer = 0 To .gpxs.trkCollection.Count - 1
                            Dim mTrk As XsdGpx.trkType = .gpxs.trkCollection(iTrk)
                            frm.mTrks(count) = mTrk
                            count += 1
                        Next
                    End With
                Next
                .mView = frmAttribTrackStats.ViewType.Horizontal
            End With
            FunctionsFrm.VisualizzaForm(frm, DockPanel1, DockState.Float, Me, True)
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' The performance form receives the whole global App.gGpxs collection rather than a copy built
    ''' here.
    ''' </summary>
    Private Sub mnuGpxTracksPerformance_Click(sender As Object, e As EventArgs) Handles mnuGpxTracksPerformance.Click
        Try
            Dim frm As New frmAttribTracksPerformance()
            With frm
                .mGpxs = App.gGpxs
            End With
            VisualizzaForm(frm, DockPanel1, DockState.Float, Me, True)
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub
#End Region
#Region " Copy-Move All Selected "
    ''' <summary>
    ''' The target is the current file, App.gGpxs.currentGpx. If nothing was selected in the other
    ''' files, the handler shows a message and returns before any bounds, modified flag or undo step
    ''' is touched.
    ''' </summary>
    Private Sub mnuGpxCopySelectedGpx_Click(sender As Object, e As EventArgs) Handles mnuGpxCopySelectedGpx.Click
        Try

            Cursor = Cursors.WaitCursor

            Dim iFilGpx As Integer = App.gGpxs.currentGpx
            Dim iCount As Integer = GpxCopySelectedGps(iFilGpx)
            If iCount = 0 Then
                Cursor = Cursors.Default
                MessageBox.Show(My.Resources.Messages.NoObjectsCopied, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            With App.gGpxs.gpxFileCollection(iFilGpx)
                ' The appended objects can lie outside the target's old extent, so its bounds are
                ' recomputed.
                Cartography.FunctionsGpx.SetGpxBounds(.gpxs)
            End With

            App.gGpxs.gpxFileCollection(iFilGpx).flModGpx = True
            ' The undo step is recorded only after the data, bounds and modified flag have all
            ' changed.
            FunctionsGpx.UndoRedoMemoAction()

            StatusBarGpx()
            SetMenuMdi(True)

            DrawMapForms(False, False, False, False, True, False, False, Nothing)

            RefreshFileManager()

            Cursor = Cursors.Default

            If iCount = 1 Then
                ' A count of exactly 1 uses the singular message, with the file name in {0}.
                ' Otherwise {0} is the count and {1} the file name, so 3 objects copied into a
                ' file named a.gpx fill in "3" and "a.gpx".
                MessageBox.Show(My.Resources.Messages.ObjectsCopied1.Replace("{0}", App.gGpxs.gpxFileCollection(iFilGpx).fileNameGpx), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show(My.Resources.Messages.ObjectsCopied.Replace("{0}", iCount.ToString).Replace("{1}", App.gGpxs.gpxFileCollection(iFilGpx).fileNameGpx), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception

            App.FatalError(New WinForm.ErrorMessage(ex))
            End

        End Try
    End Sub
    ''' <summary>
    ''' A move is a copy followed by deleting the originals. The order matters: the copies go into
    ''' the target with selected cleared, and the target file is skipped by the delete, so only the
    ''' source items are removed.
    ''' </summary>
    Private Sub mnuGpxMoveSelectedGpx_Click(sender As Object, e As EventArgs) Handles mnuGpxMoveSelectedGpx.Click
        Try

            Cursor = Cursors.WaitCursor

            Dim iFilGpx As Integer = App.gGpxs.currentGpx

            Dim iCount As Integer = GpxCopySelectedGps(iFilGpx)
            If iCount = 0 Then
                Cursor = Cursors.Default
                MessageBox.Show(My.Resources.Messages.NoObjectsMoved, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ' This runs only when at least one object was copied. It also sets flModGpx on each
            ' source file that lost items and recomputes the bounds of every source file.
            GpxDeleteSelectedGps(iFilGpx)

            With App.gGpxs.gpxFileCollection(iFilGpx)
                Cartography.FunctionsGpx.SetGpxBounds(.gpxs)
            End With

            App.gGpxs.gpxFileCollection(iFilGpx).flModGpx = True
            FunctionsGpx.UndoRedoMemoAction()

            StatusBarGpx()
            SetMenuMdi(True)

            DrawMapForms(False, False, False, False, True, False, False, Nothing)

            RefreshFileManager()

            Cursor = Cursors.Default

            If iCount = 1 Then
                MessageBox.Show(My.Resources.Messages.ObjectsMoved1.Replace("{0}", App.gGpxs.gpxFileCollection(iFilGpx).fileNameGpx), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show(My.Resources.Messages.ObjectsMoved.Replace("{0}", iCount.ToString).Replace("{1}", App.gGpxs.gpxFileCollection(iFilGpx).fileNameGpx), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception

            App.FatalError(New WinForm.ErrorMessage(ex))
            End

        End Try
    End Sub
    ''' <summary>
    ''' Makes three passes, for waypoints, then routes, then tracks, over every file except iFilGpx.
    ''' Each selected item is passed through Functions.ObjectCopy, its selected flag is cleared, and
    ''' the result is appended to the end of the matching collection in the target file. Returns the
    ''' total number of items appended. For example, 2 selected waypoints in one file plus 1
    ''' selected track in another returns 3.
    ''' </summary>
    Private Function GpxCopySelectedGps(ByVal iFilGpx As Integer) As Integer
        Try

            Dim iCount As Integer = 0

            For igpxFileCollection As Integer = 0 To App.gGpxs.gpxFileCollection.Count - 1

                ' Skipping the target stops its own selected items from being duplicated into
                ' itself, and keeps the loop from reading a collection it is appending to.
                If igpxFileCollection = iFilGpx Then Continue For

                With App.gGpxs.gpxFileCollection(igpxFileCollection)

                    For iWpt As Integer = 0 To .gpxs.wptCollection.Count - 1
                        If App.gGpxs.gpxFileCollection(igpxFileCollection).gpxs.wptCollection(iWpt).extensions.wptoptions.selected Then
                            Dim mWpt As XsdGpx.wptType = CType(Functions.ObjectCopy(App.gGpxs.gpxFileCollection(igpxFileCollection).gpxs.wptCollection(iWpt)), XsdGpx.wptType)
                            ' The new item arrives unselected.
                            mWpt.extensions.wptoptions.selected = False
                            App.gGpxs.gpxFileCollection(iFilGpx).gpxs.wptCollection.Add(mWpt)
                            iCount += 1
                        End If
                    Next

                End With

            Next

            For igpxFileCollection As Integer = 0 To App.gGpxs.gpxFileCollection.Count - 1

                If igpxFileCollection = iFilGpx Then Continue For

                With App.gGpxs.gpxFileCollection(igpxFileCollection)

                    For iRte As Integer = 0 To .gpxs.rteCollection.Count - 1

                        If App.gGpxs.gpxFileCollection(igpxFileCollection).gpxs.rteCollection(iRte).extensions.rteoptions.selected Then
                            ' Routes use the same steps as waypoints, reading and clearing the
                            ' rteoptions flag.
                            Dim mRte As XsdGpx.rteType = CType(Functions.ObjectCopy(App.gGpxs.gpxFileCollection(igpxFileCollection).gpxs.rteCollection(iRte)), XsdGpx.rteType)
                            mRte.extensions.rteoptions.selected = False
                            App.gGpxs.gpxFileCollection(iFilGpx).gpxs.rteCollection.Add(mRte)
                            iCount += 1
                        End If

                    Next

                End With

            Next

            For igpxFileCollection As Integer = 0 To App.gGpxs.gpxFileCollection.Count - 1

                If igpxFileCollection = iFilGpx Then Continue For

                With App.gGpxs.gpxFileCollection(igpxFileCollection)

                    For iTrk As Integer = 0 To .gpxs.trkCollection.Count - 1
                        If App.gGpxs.gpxFileCollection(igpxFileCollection).gpxs.trkCollection(iTrk).extensions.trkoptions.selected Then
                            ' Tracks use the same steps again, with the trkoptions flag.
                            Dim mTrk As XsdGpx.trkType = CType(Functions.ObjectCopy(App.gGpxs.gpxFileCollection(igpxFileCollection).gpxs.trkCollection(iTrk)), XsdGpx.trkType)
                            mTrk.extensions.trkoptions.selected = False
                            App.gGpxs.gpxFileCollection(iFilGpx).gpxs.trkCollection.Add(mTrk)
                            iCount += 1
                        End If
                    Next

                End With

            Next

            ' Assigning to the function name sets the return value. The error path ends the
            ' application, so it never returns.
            GpxCopySelectedGps = iCount

        Catch ex As Exception

            App.FatalError(New WinForm.ErrorMessage(ex))
            End

        End Try
    End Function
    ''' <summary>
    ''' Removes every selected waypoint, route and track from all files except iFilGpx.
    ''' </summary>
    Private Sub GpxDeleteSelectedGps(ByVal iFilGpx As Integer)
        Try

            For igpxFileCollection As Integer = 0 To App.gGpxs.gpxFileCollection.Count - 1

                If igpxFileCollection = iFilGpx Then Continue For

                With App.gGpxs.gpxFileCollection(igpxFileCollection)

                    ' Indices run backwards so RemoveAt never shifts an item that has not been
                    ' visited yet. With selected items at 1 and 2 of 4, the loop visits 3, 2, 1
                    ' and 0 and removes both. A forward loop would skip the item that slides into
                    ' index 2.
                    For iWpt As Integer = App.gGpxs.gpxFileCollection(igpxFileCollection).gpxs.wptCollection.Count - 1 To 0 Step -1
                        ' An item is removed only when its selected value is not Nothing and is
                        ' True.
                        If Not IsNothing(App.gGpxs.gpxFileCollection(igpxFileCollection).gpxs.wptCollection(iWpt).extensions.wptoptions.selected) Then
                            If App.gGpxs.gpxFileCollection(igpxFileCollection).gpxs.wptCollection(iWpt).extensions.wptoptions.selected Then
                                App.gGpxs.gpxFileCollection(igpxFileCollection).gpxs.wptCollection.RemoveAt(iWpt)
                                ' flModGpx is set only on files that actually lost an item.
                                App.gGpxs.gpxFileCollection(igpxFileCollection).flModGpx = True
                            End If
                        End If
                    Next

                    For iRte As Integer = App.gGpxs.gpxFileCollection(igpxFileCollection).gpxs.rteCollection.Count - 1 To 0 Step -1
                        If Not IsNothing(App.gGpxs.gpxFileCollection(igpxFileCollection).gpxs.rteCollection(iRte).extensions.rteoptions.selected) Then
                            If App.gGpxs.gpxFileCollection(igpxFileCollection).gpxs.rteCollection(iRte).extensions.rteoptions.selected Then
                                App.gGpxs.gpxFileCollection(igpxFileCollection).gpxs.rteCollection.RemoveAt(iRte)
                                App.gGpxs.gpxFileCollection(igpxFileCollection).flModGpx = True
                            End If
                        End If
                    Next

                    For iTrk As Integer = App.gGpxs.gpxFileCollection(igpxFileCollection).gpxs.trkCollection.Count - 1 To 0 Step -1
                        If Not IsNothing(App.gGpxs.gpxFileCollection(igpxFileCollection).gpxs.trkCollection(iTrk).extensions.trkoptions.selected) Then
                            If App.gGpxs.gpxFileCollection(igpxFileCollection).gpxs.trkCollection(iTrk).extensions.trkoptions.selected Then
                                App.gGpxs.gpxFileCollection(igpxFileCollection).gpxs.trkCollection.RemoveAt(iTrk)
                                App.gGpxs.gpxFileCollection(igpxFileCollection).flModGpx = True
                            End If
                        End If
                    Next

                    ' Bounds are recomputed for every non-target file, including those where
                    ' nothing was removed.
                    With App.gGpxs.gpxFileCollection(igpxFileCollection)
                        Cartography.FunctionsGpx.SetGpxBounds(.gpxs)
                    End With

                End With

            Next

        Catch ex As Exception

            App.FatalError(New WinForm.ErrorMessage(ex))
            End

        End Try
    End Sub
#End Region
#Region " All Color "
    ''' <summary>
    ''' Opens the track colour form as a floating docked window. The cursor is not changed here.
    ''' </summary>
    Private Sub mnuGpxAllColorTrk_Click(sender As Object, e As EventArgs) Handles mnuGpxAllColorTrk.Click
        Try

            Dim frm As New frmMdiUtColorTrk

            VisualizzaForm(frm, DockPanel1, DockState.Float, Me, True)

        Catch ex As Exception

            App.FatalError(New WinForm.ErrorMessage(ex))
            End

        End Try
    End Sub
    ''' <summary>
    ''' Opens the route colour form in the same way as the track colour form.
    ''' </summary>
    Private Sub mnuGpxAllColorRte_Click(sender As Object, e As EventArgs) Handles mnuGpxAllColorRte.Click
        Try

            Dim frm As New frmMdiUtColorRte

            VisualizzaForm(frm, DockPanel1, DockState.Float, Me, True)

        Catch ex As Exception

            App.FatalError(New WinForm.ErrorMessage(ex))
            End

        End Try
    End Sub
#End Region
#Region " Undo-Redo Actions "
    Friend Sub mnuGpxUndo_Click(sender As Object, e As EventArgs) Handles mnuGpxUndo.Click
        Try

            ' ResetKeysMap runs before anything else, including the case where there is nothing to
            ' undo.
            ResetKeysMap()

            Cursor = Cursors.WaitCursor

            ' App.gRedoInd is the current slot. Reaching App.gRedoMin means there is no older
            ' snapshot. Exit Sub inside Try still runs the Finally block, so the status bars,
            ' menus and maps are refreshed and the cursor is reset anyway.
            If App.gRedoInd = App.gRedoMin Then Exit Sub

            ' Steps back around the ring of slots 0 to 14. Slot 0 wraps to 14, and slot 5 goes to
            ' 4.
            If App.gRedoInd = 0 Then
                App.gRedoInd = 14
            Else
                App.gRedoInd -= 1
            End If

            ' Snapshots live in an undo folder under the user's application data path. Each file
            ' name carries the slot number with no padding, so slot 12 reads gpxAction12 plus the
            ' GPX extension.
            Dim pathFilGpxUndo As String = Application.UserAppDataPath & "\undo\"

            ' GPX, toponym and photo data are all replaced from the same slot, so the three stay
            ' in step after an undo.
            App.gGpxs = FunctionsXml.LoadAllGpx(pathFilGpxUndo & "gpxAction" & App.gRedoInd.ToString & App.cExtGpx)
            App.gToponyms = FunctionsXml.LoadAllToponyms(pathFilGpxUndo & "topAction" & App.gRedoInd.ToString & App.cExtTop)
            App.gPhotos = FunctionsXml.LoadAllPhotos(pathFilGpxUndo & "phoAction" & App.gRedoInd.ToString & App.cExtPho)

        Catch ex As Exception

            App.FatalError(New WinForm.ErrorMessage(ex))
            End

        Finally

            ' These calls run on every path out of the handler, so the UI always matches whatever
            ' data is now loaded.
            StatusBarGpx()
            StatusBarTop()
            StatusBarPho()

            SetMenuMdi(True)

            DrawMapForms(False, False, False, False, True, False, False, Nothing)

            RefreshFileManager()

            Cursor = Cursors.Default

        End Try
    End Sub
    ''' <summary>
    ''' Mirrors undo. It stops at App.gRedoMax, moves forward from 14 to 0, and reloads the three
    ''' snapshot files for the new slot.
    ''' </summary>
    Friend Sub mnuGpxRedo_Click(sender As Object, e As EventArgs) Handles mnuGpxRedo.Click
        Try

            ResetKeysMap()

            Cursor = Cursors.WaitCursor

            If App.gRedoInd = App.gRedoMax Then Exit Sub

            ' Slot 14 wraps to 0, and slot 3 goes to 4.
            If App.gRedoInd = 14 Then
                App.gRedoInd = 0
            Else
                App.gRedoInd += 1
            End If

            Dim pathFilGpxUndo As String = Application.UserAppDataPath & "\undo\"

            ' The three loads read the same slot number, so GPX, toponyms and photos come from one
            ' snapshot.
            App.gGpxs = FunctionsXml.LoadAllGpx(pathFilGpxUndo & "gpxAction" & App.gRedoInd.ToString & App.cExtGpx)
            App.gToponyms = FunctionsXml.LoadAllToponyms(pathFilGpxUndo & "topAction" & App.gRedoInd.ToString & App.cExtTop)
            App.gPhotos = FunctionsXml.LoadAllPhotos(pathFilGpxUndo & "phoAction" & App.gRedoInd.ToString & App.cExtPho)

        Catch ex As Exception

            App.FatalError(New WinForm.ErrorMessage(ex))
            End

        Finally

            StatusBarGpx()
            StatusBarTop()
            StatusBarPho()

            SetMenuMdi(True)

            DrawMapForms(False, False, False, False, True, False, False, Nothing)

            RefreshFileManager()

            Cursor = Cursors.Default

        End Try
    End Sub
#End Region

End Class
