' Context-menu handlers of frmMap that wipe whole categories of data: photos, map icons, map
' comments, each kind of vector shape, all vector themes, or everything at once. There are also
' handlers that place attribute popup forms beside the cursor and close them on Escape. Every wipe
' handler follows the same path: a Yes/No confirmation defaulting to No, a wait cursor, changes to
' shared state (the global gPhotos, gGpxs and gToponyms lists or mMap.vect), then modified flags.
' In Finally it refreshes the MDI menus, redraws layers, refreshes the file manager and restores
' the cursor. Any exception is passed to FatalError and followed by End, which ends the
' application.
Imports System.Xml.Schema
Imports Cartography
Imports Cartography.ShapeFile
Imports Cartography.VectorStyle
Imports Cartography.Layer
Imports WinForm
Imports WinForm.PictureBoxPlus

Partial Class frmMap
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

#Region "Declaration Part"

#Region "Declaration Section"

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below can hook this popup's Load and KeyPress
    ''' events.
    ''' </summary>
    Private WithEvents frmAttribWaypoint As frmAttribWaypoint

#End Region

#End Region

#Region "All Delete Part"

  ''' <summary>
  ''' Empties the photo list of every loaded photo file but keeps the file entries themselves, so
  ''' they can be saved back empty.
  ''' </summary>
  Private Sub cmnAllDeletePho_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnAllDeletePho.Click

    Try

      ' The default cursor is restored before the question is shown, so the dialog never appears
      ' with a busy cursor left over from earlier work.
      Cursor = Cursors.Default
      ' Button2 (No) is the default, so pressing Enter cancels. Exit Sub still runs the Finally
      ' block, so menus, layers and the file manager are refreshed even when the user declines.
      If MessageBox.Show(My.Resources.Messages.OkToClearPho, Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
        Exit Sub
      End If

      Cursor = Cursors.WaitCursor

      ' RemoveRange(0, Count) empties each list in place; with no photo files loaded, the loop
      ' body never runs.
      For p As Integer = 0 To gPhotos.photoFileCollection.Count - 1 Step 1
        gPhotos.photoFileCollection(p).photos.photoCollection.RemoveRange(0, gPhotos.photoFileCollection(p).photos.photoCollection.Count)
        ' Each file is flagged as modified even if its list was already empty.
        gPhotos.photoFileCollection(p).flModPho = True
      Next

      ' Runs once, after every photo list has been emptied, so it sees the cleared state.
      UndoRedoMemoAction()

    Catch ex As Exception

      ' After FatalError the End statement terminates the process, so no attempt is made to
      ' continue with partly cleared data.
      FatalError(New ErrorMessage(ex))
      End

    Finally

      frmMdi.StatusBarPho()

      frmMdi.SetMenuMdi(True)
      ' Only the fifth flag is True here. The map-vector handlers set only the second, and the
      ' clear-all handler sets all seven.
      DrawLayers(picImage, False, False, False, True, False, False, False)
      frmMdi.RefreshFileManager()

      Cursor = Cursors.Default

    End Try

  End Sub

  ''' <summary>
  ''' Drops the map's icon collection entirely rather than emptying it, then recalculates the vector
  ''' bounds and marks the map as modified.
  ''' </summary>
  Private Sub cmnAllDeleteMapIco_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnAllDeleteMapIco.Click

    Try

      Cursor = Cursors.Default
      If MessageBox.Show(My.Resources.Messages.OkToClearMapIco, Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
        Exit Sub
      End If

      Cursor = Cursors.WaitCursor

      ' After this the collection is Nothing, not an empty list; SetVectBounds then runs against
      ' the map without icons.
      mMap.vect.iconCollection = Nothing
      SetVectBounds(mMap)
      mFlModMap = True

    Catch ex As Exception

      FatalError(New ErrorMessage(ex))
      End

    Finally

      frmMdi.SetMenuMdi(True)
      DrawLayers(picImage, False, True, False, False, False, False, False)
      frmMdi.RefreshFileManager()

      Cursor = Cursors.Default

    End Try

  End Sub

  ''' <summary>
  ''' Same flow as the icon handler, applied to the map's comment collection.
  ''' </summary>
  Private Sub cmnAllDeleteMapCom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnAllDeleteMapCom.Click

    Try

      Cursor = Cursors.Default
      If MessageBox.Show(My.Resources.Messages.OkToClearMapCom, Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
        Exit Sub
      End If

      Cursor = Cursors.WaitCursor

      ' Set to Nothing rather than emptied, like iconCollection above.
      mMap.vect.commentCollection = Nothing
      SetVectBounds(mMap)
      mFlModMap = True

    Catch ex As Exception

      FatalError(New ErrorMessage(ex))
      End

    Finally

      frmMdi.SetMenuMdi(True)
      DrawLayers(picImage, False, True, False, False, False, False, False)
      frmMdi.RefreshFileManager()

      Cursor = Cursors.Default

    End Try

  End Sub

  ''' <summary>
  ''' Removes every point shape from every theme while keeping the themes themselves, then
  ''' recalculates the vector bounds.
  ''' </summary>
  Private Sub cmnAllDeletePnt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnAllDeletePnt.Click

    Try

      Cursor = Cursors.Default
      If MessageBox.Show(My.Resources.Messages.OkToClearPnt, Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
        Exit Sub
      End If

      Cursor = Cursors.WaitCursor

      ' Each theme is visited once; the inner loop empties its points list one element at a time.
      For T As Integer = 0 To mMap.vect.themeCollection.Count - 1 Step 1
        ' The For upper bound is fixed when the loop starts, but the list shrinks on each removal.
        ' Decrementing p sends the next pass back to index 0, and the guard below ends the loop.
        ' Trace for 3 points: the bound is 2; p=0 removes one (2 left), p becomes -1 then 0; it
        ' removes again (1 left), then again (0 left); now 0 > -1, so Exit For after exactly 3
        ' removals.
        For p As Integer = 0 To mMap.vect.themeCollection(T).pointsCollection.Count - 1 Step 1
          ' Stops once the index passes the end of the shrunken list. Without this check the loop
          ' would keep calling RemoveAt on an empty list.
          If p > mMap.vect.themeCollection(T).pointsCollection.Count - 1 Then Exit For
          mMap.vect.themeCollection(T).pointsCollection.RemoveAt(p)
          p -= 1
        Next
      Next

      ' Bounds are recomputed only after all themes are processed, so they reflect the remaining
      ' shape kinds.
      SetVectBounds(mMap)
      mFlModMap = True

    Catch ex As Exception

      FatalError(New ErrorMessage(ex))
      End

    Finally

      frmMdi.SetMenuMdi(True)
      DrawLayers(picImage, False, True, False, False, False, False, False)
      frmMdi.RefreshFileManager()

      Cursor = Cursors.Default

    End Try

  End Sub

  ''' <summary>
  ''' Same remove-at-index-0 pattern as the point handler, applied to each theme's multipoint list.
  ''' </summary>
  Private Sub cmnAllDeleteMpnt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnAllDeleteMpnt.Click

    Try

      Cursor = Cursors.Default
      If MessageBox.Show(My.Resources.Messages.OkToClearMpnt, Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
        Exit Sub
      End If

      Cursor = Cursors.WaitCursor

      For T As Integer = 0 To mMap.vect.themeCollection.Count - 1 Step 1
        For p As Integer = 0 To mMap.vect.themeCollection(T).multiPointsCollection.Count - 1 Step 1
          ' The guard ends the loop once the list is empty, because p keeps returning to 0 after
          ' each removal.
          If p > mMap.vect.themeCollection(T).multiPointsCollection.Count - 1 Then Exit For
          mMap.vect.themeCollection(T).multiPointsCollection.RemoveAt(p)
          p -= 1
        Next
      Next

      SetVectBounds(mMap)
      mFlModMap = True

    Catch ex As Exception

      FatalError(New ErrorMessage(ex))
      End

    Finally

      frmMdi.SetMenuMdi(True)
      DrawLayers(picImage, False, True, False, False, False, False, False)
      frmMdi.RefreshFileManager()

      Cursor = Cursors.Default

    End Try

  End Sub

  ''' <summary>
  ''' Same pattern again, for each theme's polyline list; themes and other shape kinds are
  ''' untouched.
  ''' </summary>
  Private Sub cmnAllDeletePli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnAllDeletePli.Click

    Try

      Cursor = Cursors.Default
      If MessageBox.Show(My.Resources.Messages.OkToClearPli, Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
        Exit Sub
      End If

      Cursor = Cursors.WaitCursor

      For T As Integer = 0 To mMap.vect.themeCollection.Count - 1 Step 1
        For p As Integer = 0 To mMap.vect.themeCollection(T).polyLinesCollection.Count - 1 Step 1
          ' The list's current Count, not the starting bound, decides when the loop ends.
          If p > mMap.vect.themeCollection(T).polyLinesCollection.Count - 1 Then Exit For
          mMap.vect.themeCollection(T).polyLinesCollection.RemoveAt(p)
          p -= 1
        Next
      Next

      SetVectBounds(mMap)
      mFlModMap = True

    Catch ex As Exception

      FatalError(New ErrorMessage(ex))
      End

    Finally

      frmMdi.SetMenuMdi(True)
      DrawLayers(picImage, False, True, False, False, False, False, False)
      frmMdi.RefreshFileManager()

      Cursor = Cursors.Default

    End Try

  End Sub

  ''' <summary>
  ''' Same pattern for each theme's polygon list.
  ''' </summary>
  Private Sub cmnAllDeletePgo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnAllDeletePgo.Click

    Try

      Cursor = Cursors.Default
      If MessageBox.Show(My.Resources.Messages.OkToClearPgo, Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
        Exit Sub
      End If

      Cursor = Cursors.WaitCursor

      For T As Integer = 0 To mMap.vect.themeCollection.Count - 1 Step 1
        For p As Integer = 0 To mMap.vect.themeCollection(T).polygonsCollection.Count - 1 Step 1
          ' As in the other shape handlers, this guard is what ends the loop.
          If p > mMap.vect.themeCollection(T).polygonsCollection.Count - 1 Then Exit For
          mMap.vect.themeCollection(T).polygonsCollection.RemoveAt(p)
          p -= 1
        Next
      Next

      SetVectBounds(mMap)
      mFlModMap = True

    Catch ex As Exception

      FatalError(New ErrorMessage(ex))
      End

    Finally

      frmMdi.SetMenuMdi(True)
      DrawLayers(picImage, False, True, False, False, False, False, False)
      frmMdi.RefreshFileManager()

      Cursor = Cursors.Default

    End Try

  End Sub

  ''' <summary>
  ''' Same pattern for each theme's pie list.
  ''' </summary>
  Private Sub cmnAllDeletePie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnAllDeletePie.Click

    Try

      Cursor = Cursors.Default
      If MessageBox.Show(My.Resources.Messages.OkToClearPie, Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
        Exit Sub
      End If

      Cursor = Cursors.WaitCursor

      For T As Integer = 0 To mMap.vect.themeCollection.Count - 1 Step 1
        For p As Integer = 0 To mMap.vect.themeCollection(T).piesCollection.Count - 1 Step 1
          ' As in the other shape handlers, this guard is what ends the loop.
          If p > mMap.vect.themeCollection(T).piesCollection.Count - 1 Then Exit For
          mMap.vect.themeCollection(T).piesCollection.RemoveAt(p)
          p -= 1
        Next
      Next

      SetVectBounds(mMap)
      mFlModMap = True

    Catch ex As Exception

      FatalError(New ErrorMessage(ex))
      End

    Finally

      frmMdi.SetMenuMdi(True)
      DrawLayers(picImage, False, True, False, False, False, False, False)
      frmMdi.RefreshFileManager()

      Cursor = Cursors.Default

    End Try

  End Sub

  ''' <summary>
  ''' Unlike the per-kind handlers, which empty lists inside each theme, this drops the whole theme
  ''' collection along with every shape it held.
  ''' </summary>
  Private Sub cmnAllDeleteVct_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnAllDeleteVct.Click

    Try

      Cursor = Cursors.Default
      If MessageBox.Show(My.Resources.Messages.OkToClearVct, Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
        Exit Sub
      End If

      Cursor = Cursors.WaitCursor

      ' Icons and comments hang directly off mMap.vect, so they survive this step.
      mMap.vect.themeCollection = Nothing
      SetVectBounds(mMap)
      mFlModMap = True

    Catch ex As Exception

      FatalError(New ErrorMessage(ex))
      End

    Finally

      frmMdi.SetMenuMdi(True)
      DrawLayers(picImage, False, True, False, False, False, False, False)
      frmMdi.RefreshFileManager()

      Cursor = Cursors.Default

    End Try

  End Sub

  ''' <summary>
  ''' Clears GPX waypoints, routes and tracks, toponyms and photos from every loaded file, then
  ''' releases the map's vector data. All seven layer flags are redrawn afterwards.
  ''' </summary>
  Private Sub cmnAllDeleteAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnAllDeleteAll.Click

    Try

      Cursor = Cursors.Default
      If MessageBox.Show(My.Resources.Messages.OkToClearAll, Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
        Exit Sub
      End If

      Cursor = Cursors.WaitCursor

      ' Each GPX file keeps its entry but loses all three lists, and is flagged as modified so it
      ' can be saved empty.
      For p As Integer = 0 To gGpxs.gpxFileCollection.Count - 1 Step 1
        gGpxs.gpxFileCollection(p).gpxs.wptCollection.RemoveRange(0, gGpxs.gpxFileCollection(p).gpxs.wptCollection.Count)
        gGpxs.gpxFileCollection(p).gpxs.rteCollection.RemoveRange(0, gGpxs.gpxFileCollection(p).gpxs.rteCollection.Count)
        gGpxs.gpxFileCollection(p).gpxs.trkCollection.RemoveRange(0, gGpxs.gpxFileCollection(p).gpxs.trkCollection.Count)
        gGpxs.gpxFileCollection(p).flModGpx = True
      Next

      ' Toponym files are emptied the same way, with their own modified flag.
      For p As Integer = 0 To gToponyms.toponymFileCollection.Count - 1 Step 1
        gToponyms.toponymFileCollection(p).toponyms.toponymCollection.RemoveRange(0, gToponyms.toponymFileCollection(p).toponyms.toponymCollection.Count)
        gToponyms.toponymFileCollection(p).flModTop = True
      Next

      For p As Integer = 0 To gPhotos.photoFileCollection.Count - 1 Step 1
        gPhotos.photoFileCollection(p).photos.photoCollection.RemoveRange(0, gPhotos.photoFileCollection(p).photos.photoCollection.Count)
        gPhotos.photoFileCollection(p).flModPho = True
      Next

      ' Called after the GPX, toponym and photo lists are cleared but before the map vector data
      ' is changed.
      UndoRedoMemoAction()

      ' Icons and comments are released first; the next line then sets mMap.vect itself to Nothing
      ' before the bounds are recalculated.
      mMap.vect.iconCollection = Nothing
      mMap.vect.commentCollection = Nothing
      mMap.vect = Nothing
      SetVectBounds(mMap)
      mFlModMap = True

    Catch ex As Exception

      FatalError(New ErrorMessage(ex))
      End

    Finally

      frmMdi.SetMenuMdi(True)
      ' Every layer flag is True here because every data category may have changed.
      DrawLayers(picImage, True, True, True, True, True, True, True)
      frmMdi.RefreshFileManager()

      Cursor = Cursors.Default

    End Try

  End Sub

#End Region

#Region "Subroutine Part"

  ''' <summary>
  ''' Places the object attribute popup next to the cursor without letting it spill past the left or
  ''' top edge. If the cursor's X exceeds the form width, the form sits to the left of the cursor;
  ''' if its Y exceeds the form height, the form sits above it. The one visible corner image marks
  ''' the corner that touches the cursor. Example: with a 200×150 form and the cursor at (500, 100),
  ''' X &gt; 200 but Y ≤ 150, so the top-right image shows and Location becomes (300, 100).
  ''' </summary>
  Private Sub frmAttribObj_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles frmAttribObj.Load

    Try

      ' Equal values count as "not enough room", so the form then opens to the right of the
      ' cursor.
      If mCurrentCursor.X > frmAttribObj.Width Then

        ' Not enough room above means the form opens below the cursor, with its top edge at the
        ' cursor row.
        If mCurrentCursor.Y > frmAttribObj.Height Then

          frmAttribObj.picImageTopLeft.Visible = False
          frmAttribObj.picImageTopRight.Visible = False
          frmAttribObj.picImageBottomLeft.Visible = False
          frmAttribObj.picImageBottomRight.Visible = True

          frmAttribObj.Location = New Point(mCurrentCursor.X - frmAttribObj.Width,
                                            mCurrentCursor.Y - frmAttribObj.Height)

        Else

          frmAttribObj.picImageTopLeft.Visible = False
          frmAttribObj.picImageTopRight.Visible = True
          frmAttribObj.picImageBottomLeft.Visible = False
          frmAttribObj.picImageBottomRight.Visible = False

          frmAttribObj.Location = New Point(mCurrentCursor.X - frmAttribObj.Width,
                                            mCurrentCursor.Y)

        End If

      Else

        ' This branch keeps the form to the right of the cursor; only the vertical side is chosen
        ' here.
        If mCurrentCursor.Y > frmAttribObj.Height Then

          frmAttribObj.picImageTopLeft.Visible = False
          frmAttribObj.picImageTopRight.Visible = False
          frmAttribObj.picImageBottomLeft.Visible = True
          frmAttribObj.picImageBottomRight.Visible = False

          frmAttribObj.Location = New Point(mCurrentCursor.X,
                                            mCurrentCursor.Y - frmAttribObj.Height)

        Else

          ' Near the top-left corner, the form opens down and to the right, with its top-left
          ' corner at the cursor.
          frmAttribObj.picImageTopLeft.Visible = True
          frmAttribObj.picImageTopRight.Visible = False
          frmAttribObj.picImageBottomLeft.Visible = False
          frmAttribObj.picImageBottomRight.Visible = False

          frmAttribObj.Location = New Point(mCurrentCursor.X,
                                            mCurrentCursor.Y)

        End If

      End If

    Catch ex As Exception

      FatalError(New ErrorMessage(ex))
      End

    End Try

  End Sub

  ''' <summary>
  ''' One handler serves all seventeen attribute popups listed in Handles. It closes whichever form
  ''' raised the event, found through sender rather than a named field.
  ''' </summary>
  Private Sub frmAttrib_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles frmAttribObj.KeyPress, frmAttribWaypoint.KeyPress, frmAttribRoute.KeyPress, frmAttribTrack.KeyPress, frmAttribTrackPoint.KeyPress, frmAttribToponym.KeyPress, frmAttribMapIcon.KeyPress, frmAttribMapComment.KeyPress, frmAttribVectShape.KeyPress, frmAttribSelWaypoint.KeyPress, frmAttribSelRoute.KeyPress, frmAttribSelTrack.KeyPress, frmAttribSelToponym.KeyPress, frmAttribSelPhoto.KeyPress, frmAttribSelVectShape.KeyPress, frmAttribGenerate.KeyPress, frmAttribObjMove.KeyPress

    Try

      ' The Escape character has code 27, which equals the Keys.Escape value, so Asc of the typed
      ' character can be compared with it directly.
      If Asc(e.KeyChar) = Keys.Escape Then

        DirectCast(sender, System.Windows.Forms.Form).Close()

      End If

    Catch ex As Exception

      FatalError(New ErrorMessage(ex))
      End

    End Try

  End Sub

  ''' <summary>
  ''' Same placement rules as frmAttribObj_Load, applied to the waypoint popup.
  ''' </summary>
  Private Sub frmAttribWaypoint_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles frmAttribWaypoint.Load

    Try

      If mCurrentCursor.X > frmAttribWaypoint.Width Then

        If mCurrentCursor.Y > frmAttribWaypoint.Height Then

          frmAttribWaypoint.picImageTopLeft.Visible = False
          frmAttribWaypoint.picImageTopRight.Visible = False
          frmAttribWaypoint.picImageBottomLeft.Visible = False
          frmAttribWaypoint.picImageBottomRight.Visible = True

          frmAttribWaypoint.Location = New Point(mCurrentCursor.X - frmAttribWaypoint.Width,
                                                 mCurrentCursor.Y - frmAttribWaypoint.Height)

        Else

          frmAttribWaypoint.picImageTopLeft.Visible = False
          frmAttribWaypoint.picImageTopRight.Visible = True
          frmAttribWaypoint.picImageBottomLeft.Visible = False
          frmAttribWaypoint.picImageBottomRight.Visible = False

          frmAttribWaypoint.Location = New Point(mCurrentCursor.X - frmAttribWaypoint.Width,
                                                 mCurrentCursor.Y)

        End If

      Else

        If mCurrentCursor.Y > frmAttribWaypoint.Height Then

          frmAttribWaypoint.picImageTopLeft.Visible = False
          frmAttribWaypoint.picImageTopRight.Visible = False
          frmAttribWaypoint.picImageBottomLeft.Visible = True
          frmAttribWaypoint.picImageBottomRight.Visible = False

          frmAttribWaypoint.Location = New Point(mCurrentCursor.X,
                                                 mCurrentCursor.Y - frmAttribWaypoint.Height)

        Else

          frmAttribWaypoint.picImageTopLeft.Visible = True
          frmAttribWaypoint.picImageTopRight.Visible = False
          frmAttribWaypoint.picImageBottomLeft.Visible = False
          frmAttribWaypoint.picImageBottomRight.Visible = False

          ' Assigning mCurrentCursor directly gives the same result as building a Point from its X
          ' and Y, since Point is a value type.
          frmAttribWaypoint.Location = mCurrentCursor

        End If

      End If

    Catch ex As Exception

      FatalError(New ErrorMessage(ex))
      End

    End Try

  End Sub

#End Region

End Class
