Imports Cartography

Partial Friend Class frmMdiUtPreferences
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' <summary>
    ''' Checks the settings on one tab, or on every tab when tab is Nothing, before they are saved.
    ''' Tabs are checked in a fixed order, and the first failing field stops the check, so each call
    ''' shows at most one error message. On failure the field gets the focus, a message is shown and
    ''' False is returned. True means every checked field passed.
    ''' </summary>
    Public Function ControlliOK(Optional tab As TabPage = Nothing, Optional selectTab As Boolean = True) As Boolean
        ' Any exception that no inner Try catches reaches the handler at the bottom. That handler
        ' reports it and ends the program, so callers never get an exception from this function.
        Try
            ' When tab is Nothing every section runs. Otherwise a section runs only when its
            ' TabPage is the same object as the one passed in.
            If tab Is Nothing OrElse tab Is general Then
                ' The coordinate control checks the sub-tab it has selected. No message is shown
                ' here on failure; only the page and the focus change.
                If (Not cntHomeCoordinate.ValidateFields(cntHomeCoordinate.TabSelected)) Then
                    ' With selectTab False the visible page stays as it is. The field still gets
                    ' the focus and the message is still shown.
                    If selectTab Then
                        ' Switching the page comes first and then focus is set, so the control
                        ' that failed is on screen and active when the method returns. SelectTab
                        ' is given the page's Name, so the page is found by its name string and
                        ' not by the TabPage object that the If compared.
                        TabControl1.SelectTab(general.Name)
                    End If
                    ' Focus goes to the coordinate control as a whole, not to one of its inner
                    ' fields. Which of its fields ends up active is decided inside that control.
                    cntHomeCoordinate.Focus()
                    ' Returning here also skips every later section. With tab Nothing, a failing
                    ' home coordinate hides any problem on the other pages until it is fixed and
                    ' the check is run again.
                    Return False
                End If
            End If
            ' Map folders are optional: an empty box passes, and a non-empty path must name an
            ' existing folder. The north bitmap is required.
            If tab Is Nothing OrElse tab Is maps Then
                ' Only the exact empty string skips the block. A path made only of spaces is not
                ' empty by this test, so it goes on to the constructor and the existence check.
                If txtMapDir0.Text <> "" Then
                    ' cerco dir
                    Dim mapDir As IO.DirectoryInfo
                    ' The DirectoryInfo constructor throws on a malformed path, such as one with
                    ' characters not allowed in paths or one that is too long. That case gets the
                    ' "not valid" message, which is kept apart from the "does not exist" message
                    ' below.
                    Try
                        ' The constructor does not look at the disk. A relative path such as
                        ' "maps" is resolved against the process's current directory, so the
                        ' existence test below depends on what that directory is at the moment of
                        ' the call.
                        mapDir = New IO.DirectoryInfo(txtMapDir0.Text)
                    Catch ex As Exception
                        ' With selectTab True the user is taken to the maps page. A caller that
                        ' checks only the page already on screen can pass False and keep the view
                        ' as it is.
                        If selectTab Then
                            TabControl1.SelectTab(maps.Name)
                        End If
                        ' The box is focused before the modal message appears, so the field named
                        ' in the message is already the active one behind the dialog.
                        txtMapDir0.Focus()
                        ' Replace puts the path into the message as it is. A path containing
                        ' braces therefore cannot break the template, as it could with
                        ' String.Format.
                        MessageBox.Show(My.Resources.Messages.DirNotValid.Replace("{0}", txtMapDir0.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ' The exception's own text is dropped, and the user sees only the resource
                        ' message with the path put into it. mapDir is still unassigned on this
                        ' path, so the method has to return here and must not fall through to the
                        ' Exists test.
                        Return False
                    End Try
                    ' se non esiste
                    If Not mapDir.Exists Then
                        ' mapDir is read only after the Try. Every Catch above returns, so
                        ' whenever this line runs the constructor has succeeded and mapDir holds a
                        ' value.
                        If selectTab Then
                            TabControl1.SelectTab(maps.Name)
                        End If
                        txtMapDir0.Focus()
                        ' Exists is False for a path that names no folder and also for one that
                        ' names a file. A file path typed into a folder box therefore ends here
                        ' with the "does not exist" message.
                        MessageBox.Show(My.Resources.Messages.DirNoExists.Replace("{0}", txtMapDir0.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ' A folder that does not exist stops the check, so the remaining folder
                        ' boxes and the north bitmap are not looked at in this call.
                        Return False
                    End If
                End If
                ' The same two checks repeat for the second, third and fourth map folders. Each
                ' failure focuses its own box.
                If txtMapDir1.Text <> "" Then
                    ' cerco dir
                    Dim mapDir As IO.DirectoryInfo
                    ' Each folder block declares its own mapDir inside its own If. A value from
                    ' the block for box 0 can never carry over into this one.
                    Try
                        mapDir = New IO.DirectoryInfo(txtMapDir1.Text)
                    Catch ex As Exception
                        If selectTab Then
                            TabControl1.SelectTab(maps.Name)
                        End If
                        ' The boxes are checked in the order 0, 1, 2, 3. A problem in this second
                        ' box is reported only once box 0 has passed, and later boxes are not
                        ' examined until this one is fixed.
                        txtMapDir1.Focus()
                        MessageBox.Show(My.Resources.Messages.DirNotValid.Replace("{0}", txtMapDir1.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ' The same "not valid" versus "does not exist" split used for box 0
                        ' applies here, with this box's own text put into the message.
                        Return False
                    End Try
                    ' se non esiste
                    If Not mapDir.Exists Then
                        If selectTab Then
                            TabControl1.SelectTab(maps.Name)
                        End If
                        ' Focus moves to the second box, because this failure belongs to it and
                        ' not to box 0.
                        txtMapDir1.Focus()
                        MessageBox.Show(My.Resources.Messages.DirNoExists.Replace("{0}", txtMapDir1.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End If
                End If
                ' An empty third box passes even when the fourth is filled in. The boxes are
                ' tested independently, so gaps between filled boxes are allowed.
                If txtMapDir2.Text <> "" Then
                    ' cerco dir
                    Dim mapDir As IO.DirectoryInfo
                    Try
                        ' As with the other folder boxes, a malformed path throws here and is
                        ' reported as not valid before any existence test runs.
                        mapDir = New IO.DirectoryInfo(txtMapDir2.Text)
                    Catch ex As Exception
                        If selectTab Then
                            TabControl1.SelectTab(maps.Name)
                        End If
                        txtMapDir2.Focus()
                        MessageBox.Show(My.Resources.Messages.DirNotValid.Replace("{0}", txtMapDir2.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End Try
                    ' se non esiste
                    If Not mapDir.Exists Then
                        If selectTab Then
                            TabControl1.SelectTab(maps.Name)
                        End If
                        ' The focused control always matches the box whose text appears in the
                        ' message, here the third folder.
                        txtMapDir2.Focus()
                        MessageBox.Show(My.Resources.Messages.DirNoExists.Replace("{0}", txtMapDir2.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End If
                End If
                ' This is the last folder box. After it comes the north bitmap, which, unlike the
                ' folders, cannot be left empty.
                If txtMapDir3.Text <> "" Then
                    ' cerco dir
                    Dim mapDir As IO.DirectoryInfo
                    Try
                        mapDir = New IO.DirectoryInfo(txtMapDir3.Text)
                    Catch ex As Exception
                        If selectTab Then
                            TabControl1.SelectTab(maps.Name)
                        End If
                        txtMapDir3.Focus()
                        MessageBox.Show(My.Resources.Messages.DirNotValid.Replace("{0}", txtMapDir3.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End Try
                    ' se non esiste
                    If Not mapDir.Exists Then
                        If selectTab Then
                            TabControl1.SelectTab(maps.Name)
                        End If
                        ' A failure here is the last folder error the maps page can produce.
                        ' Passing it leads straight on to the north bitmap checks.
                        txtMapDir3.Focus()
                        MessageBox.Show(My.Resources.Messages.DirNoExists.Replace("{0}", txtMapDir3.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End If
                End If
                ' The empty test has to come before the FileInfo constructor, which throws on an
                ' empty string. Without it, a blank field would be reported as an invalid file
                ' name instead of a required field.
                If txtNorthBitmap.Text = "" Then
                    ' The required-field check runs before any path parsing, so an empty north
                    ' bitmap always gets the required message and never a file-name message.
                    If selectTab Then
                        TabControl1.SelectTab(maps.Name)
                    End If
                    txtNorthBitmap.Focus()
                    ' FieldRequired has no placeholder, so it is shown without Replace and does
                    ' not name the field. The focus set just before it is what points the user to
                    ' the empty box.
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                ' fiBmg is declared outside the Try so that it is still in scope for the Exists
                ' test after the Try ends.
                Dim fiBmg As IO.FileInfo
                Try
                    ' This constructor only parses the path and does not touch the disk. A
                    ' malformed name is caught here, and existence is tested separately below.
                    fiBmg = New IO.FileInfo(txtNorthBitmap.Text)
                Catch ex As Exception
                    If selectTab Then
                        TabControl1.SelectTab(maps.Name)
                    End If
                    txtNorthBitmap.Focus()
                    ' FileNotValid is used for a name that cannot be parsed as a path. It is kept
                    ' apart from FileNoExists, which is for a well-formed name with no file behind
                    ' it.
                    MessageBox.Show(My.Resources.Messages.FileNotValid.Replace("{0}", txtNorthBitmap.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End Try
                ' Exists is False when the path names a folder, so a folder typed into an image
                ' field is rejected here.
                If Not fiBmg.Exists Then
                    If selectTab Then
                        TabControl1.SelectTab(maps.Name)
                    End If
                    txtNorthBitmap.Focus()
                    ' A path that parses but names a missing file, or a folder, is reported here
                    ' with the path put into the message.
                    MessageBox.Show(My.Resources.Messages.FileNoExists.Replace("{0}", txtNorthBitmap.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                ' Loading the file as a Bitmap is the only check that it is an image format the
                ' drawing code can decode. A file that exists but is damaged or of another type
                ' fails here. The Using block disposes the bitmap at once, so the file is not held
                ' open while the dialog stays up.
                Try
                    ' Any exception from the load lands in the Catch below, not only an
                    ' undecodable format, and each one is reported with the unsupported-image
                    ' message.
                    Using b As New Drawing.Bitmap(txtNorthBitmap.Text)
                        ' true tutto ok
                    End Using
                Catch ex As Exception
                    If selectTab Then
                        TabControl1.SelectTab(maps.Name)
                    End If
                    txtNorthBitmap.Focus()
                    MessageBox.Show(My.Resources.Messages.NotSuppFileImage.Replace("{0}", txtNorthBitmap.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' Passing this load ends the maps checks. The elevation data folders are
                    ' looked at only after the north bitmap has loaded.
                    Return False
                End Try
            End If
            ' Both elevation data folders are optional and follow the same rules as the map
            ' folders: empty passes, otherwise the path must be well formed and the folder must
            ' exist.
            If tab Is Nothing OrElse tab Is dem Then
                ' The SRTM folder is checked before the other elevation folder, so when both are
                ' wrong only the SRTM error is shown first.
                If txtDemDirectorySRTM.Text <> "" Then
                    ' cerco dir
                    Dim dir As IO.DirectoryInfo
                    Try
                        ' dir is a local of this If block, separate from the dir declared in the
                        ' block for the other folder.
                        dir = New IO.DirectoryInfo(txtDemDirectorySRTM.Text)
                    Catch ex As Exception
                        If selectTab Then
                            TabControl1.SelectTab(dem.Name)
                        End If
                        txtDemDirectorySRTM.Focus()
                        MessageBox.Show(My.Resources.Messages.DirNotValid.Replace("{0}", txtDemDirectorySRTM.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End Try
                    ' se non esiste
                    If Not dir.Exists Then
                        If selectTab Then
                            TabControl1.SelectTab(dem.Name)
                        End If
                        txtDemDirectorySRTM.Focus()
                        MessageBox.Show(My.Resources.Messages.DirNoExists.Replace("{0}", txtDemDirectorySRTM.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End If
                End If
                ' This folder does not depend on the SRTM box. Either, both or neither may be
                ' filled, and only a filled box is tested.
                If txtDemDirectoryOthers.Text <> "" Then
                    ' cerco dir
                    Dim dir As IO.DirectoryInfo
                    Try
                        dir = New IO.DirectoryInfo(txtDemDirectoryOthers.Text)
                    Catch ex As Exception
                        If selectTab Then
                            TabControl1.SelectTab(dem.Name)
                        End If
                        txtDemDirectoryOthers.Focus()
                        MessageBox.Show(My.Resources.Messages.DirNotValid.Replace("{0}", txtDemDirectoryOthers.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End Try
                    ' se non esiste
                    If Not dir.Exists Then
                        If selectTab Then
                            TabControl1.SelectTab(dem.Name)
                        End If
                        txtDemDirectoryOthers.Focus()
                        MessageBox.Show(My.Resources.Messages.DirNoExists.Replace("{0}", txtDemDirectoryOthers.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End If
                End If
            End If
            ' For the name length and the other num fields, only emptiness of the text is checked.
            ' Their values and ranges are not tested anywhere in this function.
            If tab Is Nothing OrElse tab Is waypoints Then
                ' Only the Text is compared with the empty string. Any non-empty text, "0" for
                ' example, passes, and the value itself is never looked at in this function.
                If numWaypointNameMaxLen.Text = "" Then
                    If selectTab Then
                        TabControl1.SelectTab(waypoints.Name)
                    End If
                    numWaypointNameMaxLen.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' An empty name length stops the waypoints section before the position bitmap
                    ' is looked at.
                    Return False
                End If
                ' The position bitmap goes through the same four steps as the north bitmap:
                ' required, well formed, existing, and loadable as an image.
                If txtWaypointPosBitmap.Text = "" Then
                    ' The position bitmap is the second check on this page, so it is reached only
                    ' with a non-empty name length.
                    If selectTab Then
                        TabControl1.SelectTab(waypoints.Name)
                    End If
                    txtWaypointPosBitmap.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                Dim fiBmp As IO.FileInfo
                Try
                    ' fiBmp is declared separately in each page's section. The same name in the
                    ' routes or photos section is a different local variable.
                    fiBmp = New IO.FileInfo(txtWaypointPosBitmap.Text)
                Catch ex As Exception
                    If selectTab Then
                        TabControl1.SelectTab(waypoints.Name)
                    End If
                    txtWaypointPosBitmap.Focus()
                    MessageBox.Show(My.Resources.Messages.FileNotValid.Replace("{0}", txtWaypointPosBitmap.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End Try
                ' Exists is False when the name points to a folder, so a folder typed in here is
                ' rejected before any attempt to load it.
                If Not fiBmp.Exists Then
                    If selectTab Then
                        TabControl1.SelectTab(waypoints.Name)
                    End If
                    txtWaypointPosBitmap.Focus()
                    MessageBox.Show(My.Resources.Messages.FileNoExists.Replace("{0}", txtWaypointPosBitmap.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                Try
                    ' Creating the Bitmap decodes the file. A file that exists but cannot be
                    ' decoded fails here rather than later, when the preference is used.
                    Using b As New Drawing.Bitmap(txtWaypointPosBitmap.Text)
                        ' true tutto ok
                    End Using
                Catch ex As Exception
                    If selectTab Then
                        TabControl1.SelectTab(waypoints.Name)
                    End If
                    txtWaypointPosBitmap.Focus()
                    MessageBox.Show(My.Resources.Messages.NotSuppFileImage.Replace("{0}", txtWaypointPosBitmap.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' A load failure stops the check before the three plain fields below, so their
                    ' emptiness is reported only after the bitmap loads.
                    Return False
                End Try
                ' The remaining three waypoint fields only have to be non-empty.
                If numWaypointProxCircleFillOpacity.Text = "" Then
                    If selectTab Then
                        TabControl1.SelectTab(waypoints.Name)
                    End If
                    ' As with the name length, only emptiness is tested. An opacity outside any
                    ' expected range is not caught here.
                    numWaypointProxCircleFillOpacity.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                If numWaypointProxCircleWidth.Text = "" Then
                    If selectTab Then
                        TabControl1.SelectTab(waypoints.Name)
                    End If
                    numWaypointProxCircleWidth.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                ' This is the last waypoints check. Its failure selects the waypoints page, so the
                ' page for this field follows from this code alone.
                If numSoundDistance.Text = "" Then
                    If selectTab Then
                        TabControl1.SelectTab(waypoints.Name)
                    End If
                    numSoundDistance.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' Returning here means the routes and later pages are not checked in this
                    ' call.
                    Return False
                End If
            End If
            ' Routes need one position bitmap with the full four-step check, followed by three
            ' fields that must be non-empty.
            If tab Is Nothing OrElse tab Is routes Then
                ' On this page the bitmap is checked before the name length, the reverse of the
                ' waypoints order. An empty name length here is reported only once the bitmap
                ' passes.
                If txtRouteWaypointPosBitmap.Text = "" Then
                    If selectTab Then
                        TabControl1.SelectTab(routes.Name)
                    End If
                    txtRouteWaypointPosBitmap.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                Dim fiBmp As IO.FileInfo
                Try
                    ' A malformed route bitmap name is caught here and reported with FileNotValid,
                    ' as on the other pages.
                    fiBmp = New IO.FileInfo(txtRouteWaypointPosBitmap.Text)
                Catch ex As Exception
                    If selectTab Then
                        TabControl1.SelectTab(routes.Name)
                    End If
                    txtRouteWaypointPosBitmap.Focus()
                    MessageBox.Show(My.Resources.Messages.FileNotValid.Replace("{0}", txtRouteWaypointPosBitmap.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End Try
                ' A missing file is caught by Exists before the decode attempt below, so it gets
                ' the "does not exist" message and not the unsupported-image one.
                If Not fiBmp.Exists Then
                    If selectTab Then
                        TabControl1.SelectTab(routes.Name)
                    End If
                    txtRouteWaypointPosBitmap.Focus()
                    MessageBox.Show(My.Resources.Messages.FileNoExists.Replace("{0}", txtRouteWaypointPosBitmap.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                Try
                    ' The bitmap is opened only to prove that it decodes, and is disposed as soon
                    ' as the Using block ends.
                    Using b As New Drawing.Bitmap(txtRouteWaypointPosBitmap.Text)
                        ' true tutto ok
                    End Using
                Catch ex As Exception
                    If selectTab Then
                        TabControl1.SelectTab(routes.Name)
                    End If
                    txtRouteWaypointPosBitmap.Focus()
                    MessageBox.Show(My.Resources.Messages.NotSuppFileImage.Replace("{0}", txtRouteWaypointPosBitmap.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End Try
                ' The name length is checked after the bitmap here. Any non-empty text passes.
                If numRouteNameMaxLen.Text = "" Then
                    If selectTab Then
                        TabControl1.SelectTab(routes.Name)
                    End If
                    numRouteNameMaxLen.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                ' Only emptiness of the opacity text is tested.
                If numRouteProxCircleFillOpacity.Text = "" Then
                    If selectTab Then
                        TabControl1.SelectTab(routes.Name)
                    End If
                    numRouteProxCircleFillOpacity.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                ' This is the last routes check. After it the tracks section starts when tab is
                ' Nothing or is the tracks page.
                If numRouteProxCircleWidth.Text = "" Then
                    If selectTab Then
                        TabControl1.SelectTab(routes.Name)
                    End If
                    numRouteProxCircleWidth.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
            End If
            ' Tracks: the name length is checked first, then the end bitmap with the four-step
            ' check, then nine fields that must be non-empty, in the order they appear.
            If tab Is Nothing OrElse tab Is tracks Then
                ' Tracks start with the name length, as waypoints do, before the end-position
                ' bitmap.
                If numTrackNameMaxLen.Text = "" Then
                    If selectTab Then
                        TabControl1.SelectTab(tracks.Name)
                    End If
                    numTrackNameMaxLen.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                ' The end-position bitmap must be given. An empty box stops the section before any
                ' path parsing.
                If txtTrackEndPosBitmap.Text = "" Then
                    If selectTab Then
                        TabControl1.SelectTab(tracks.Name)
                    End If
                    txtTrackEndPosBitmap.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                Dim fiBmp As IO.FileInfo
                Try
                    ' Parsing comes before the existence test so that a malformed name gets
                    ' FileNotValid and not FileNoExists.
                    fiBmp = New IO.FileInfo(txtTrackEndPosBitmap.Text)
                Catch ex As Exception
                    If selectTab Then
                        TabControl1.SelectTab(tracks.Name)
                    End If
                    txtTrackEndPosBitmap.Focus()
                    MessageBox.Show(My.Resources.Messages.FileNotValid.Replace("{0}", txtTrackEndPosBitmap.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End Try
                If Not fiBmp.Exists Then
                    If selectTab Then
                        TabControl1.SelectTab(tracks.Name)
                    End If
                    txtTrackEndPosBitmap.Focus()
                    MessageBox.Show(My.Resources.Messages.FileNoExists.Replace("{0}", txtTrackEndPosBitmap.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                Try
                    ' The decode test comes last of the four steps. By the time it runs, the file
                    ' is known to exist.
                    Using b As New Drawing.Bitmap(txtTrackEndPosBitmap.Text)
                        ' true tutto ok
                    End Using
                Catch ex As Exception
                    If selectTab Then
                        TabControl1.SelectTab(tracks.Name)
                    End If
                    txtTrackEndPosBitmap.Focus()
                    MessageBox.Show(My.Resources.Messages.NotSuppFileImage.Replace("{0}", txtTrackEndPosBitmap.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End Try
                ' The nine plain track fields follow, each failing on empty text alone. The first
                ' empty one in this order is the only one reported.
                If numTrackProxCircleFillOpacity.Text = "" Then
                    If selectTab Then
                        TabControl1.SelectTab(tracks.Name)
                    End If
                    numTrackProxCircleFillOpacity.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                If numTrackProxCircleWidth.Text = "" Then
                    If selectTab Then
                        TabControl1.SelectTab(tracks.Name)
                    End If
                    numTrackProxCircleWidth.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                ' The band fields come after the proximity circle fields. An empty band opacity is
                ' reported only when both circle fields have text.
                If numTrackBandFillOpacity.Text = "" Then
                    If selectTab Then
                        TabControl1.SelectTab(tracks.Name)
                    End If
                    numTrackBandFillOpacity.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                If numTrackBandWidth.Text = "" Then
                    If selectTab Then
                        TabControl1.SelectTab(tracks.Name)
                    End If
                    numTrackBandWidth.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                ' Only emptiness is checked for this field, the same as for the other track
                ' fields.
                If numFreeHand.Text = "" Then
                    If selectTab Then
                        TabControl1.SelectTab(tracks.Name)
                    End If
                    numFreeHand.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                ' The simplify limit is text-checked only. Whether the number is usable is not
                ' tested in this function.
                If numTrackSimplifyMaxPoints.Text = "" Then
                    If selectTab Then
                        TabControl1.SelectTab(tracks.Name)
                    End If
                    numTrackSimplifyMaxPoints.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                ' The cluster point count and radius are tested one after the other, so an empty
                ' radius shows only when the point count has text.
                If numTrackClusterPoints.Text = "" Then
                    If selectTab Then
                        TabControl1.SelectTab(tracks.Name)
                    End If
                    numTrackClusterPoints.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                If numTrackClusterRadius.Text = "" Then
                    If selectTab Then
                        TabControl1.SelectTab(tracks.Name)
                    End If
                    numTrackClusterRadius.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                ' This is the last track check. Reaching the end of this block means all nine
                ' fields and the bitmap passed.
                If numTrackPointsSpacing.Text = "" Then
                    If selectTab Then
                        TabControl1.SelectTab(tracks.Name)
                    End If
                    numTrackPointsSpacing.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
            End If
            ' On the altProfile page three fields must be non-empty, and nothing else is checked.
            If tab Is Nothing OrElse tab Is altProfile Then
                ' altProfile holds only plain required fields: no files, folders or ranges.
                If numAltProfileProximityWpt.Text = "" Then
                    If selectTab Then
                        TabControl1.SelectTab(altProfile.Name)
                    End If
                    numAltProfileProximityWpt.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                ' Only the text of the second proximity field is tested. Any non-empty value
                ' passes.
                If numAltProfileProximityTop.Text = "" Then
                    If selectTab Then
                        TabControl1.SelectTab(altProfile.Name)
                    End If
                    numAltProfileProximityTop.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                ' The distance used for slope is required only as text, and no range is applied.
                If numStatisticDistanceForSlope.Text = "" Then
                    If selectTab Then
                        TabControl1.SelectTab(altProfile.Name)
                    End If
                    numStatisticDistanceForSlope.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
            End If
            ' The photo folder is optional, as the map folders are. The photo position bitmap is
            ' required and must load as an image.
            If tab Is Nothing OrElse tab Is photos Then
                ' The photo folder follows the map folder rules: empty passes, and non-empty must
                ' parse and exist.
                If txtPhotoDirectory.Text <> "" Then
                    ' cerco dir
                    Dim photoDir As IO.DirectoryInfo
                    Try
                        ' A malformed photo path gets the "not valid" message, and the existence
                        ' test is never reached.
                        photoDir = New IO.DirectoryInfo(txtPhotoDirectory.Text)
                    Catch ex As Exception
                        If selectTab Then
                            TabControl1.SelectTab(photos.Name)
                        End If
                        txtPhotoDirectory.Focus()
                        MessageBox.Show(My.Resources.Messages.DirNotValid.Replace("{0}", txtPhotoDirectory.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End Try
                    ' se non esiste
                    If Not photoDir.Exists Then
                        If selectTab Then
                            TabControl1.SelectTab(photos.Name)
                        End If
                        txtPhotoDirectory.Focus()
                        MessageBox.Show(My.Resources.Messages.DirNoExists.Replace("{0}", txtPhotoDirectory.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End If
                End If
                ' The photo position bitmap is required even when the photo folder is left empty.
                ' The two checks are independent.
                If txtPhotoPosBitmap.Text = "" Then
                    If selectTab Then
                        TabControl1.SelectTab(photos.Name)
                    End If
                    txtPhotoPosBitmap.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                Dim fiBmp As IO.FileInfo
                Try
                    ' A well-formed name passes this step whether or not the file exists.
                    ' Existence is the next step.
                    fiBmp = New IO.FileInfo(txtPhotoPosBitmap.Text)
                Catch ex As Exception
                    If selectTab Then
                        TabControl1.SelectTab(photos.Name)
                    End If
                    txtPhotoPosBitmap.Focus()
                    MessageBox.Show(My.Resources.Messages.FileNotValid.Replace("{0}", txtPhotoPosBitmap.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End Try
                If Not fiBmp.Exists Then
                    If selectTab Then
                        TabControl1.SelectTab(photos.Name)
                    End If
                    txtPhotoPosBitmap.Focus()
                    MessageBox.Show(My.Resources.Messages.FileNoExists.Replace("{0}", txtPhotoPosBitmap.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                Try
                    ' The photo bitmap must decode, or the unsupported-image message is shown with
                    ' its path.
                    Using b As New Drawing.Bitmap(txtPhotoPosBitmap.Text)
                        ' true tutto ok
                    End Using
                Catch ex As Exception
                    If selectTab Then
                        TabControl1.SelectTab(photos.Name)
                    End If
                    txtPhotoPosBitmap.Focus()
                    MessageBox.Show(My.Resources.Messages.NotSuppFileImage.Replace("{0}", txtPhotoPosBitmap.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End Try
            End If
            ' Map icons need one position bitmap with the full four-step check.
            If tab Is Nothing OrElse tab Is mapicons Then
                ' This page has a single bitmap check, with no plain required fields.
                If txtMapIconPosBitmap.Text = "" Then
                    If selectTab Then
                        TabControl1.SelectTab(mapicons.Name)
                    End If
                    txtMapIconPosBitmap.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                Dim fiBmp As IO.FileInfo
                Try
                    ' As elsewhere, parsing the name is kept separate from testing that the file
                    ' exists.
                    fiBmp = New IO.FileInfo(txtMapIconPosBitmap.Text)
                Catch ex As Exception
                    If selectTab Then
                        TabControl1.SelectTab(mapicons.Name)
                    End If
                    txtMapIconPosBitmap.Focus()
                    MessageBox.Show(My.Resources.Messages.FileNotValid.Replace("{0}", txtMapIconPosBitmap.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End Try
                If Not fiBmp.Exists Then
                    If selectTab Then
                        TabControl1.SelectTab(mapicons.Name)
                    End If
                    txtMapIconPosBitmap.Focus()
                    MessageBox.Show(My.Resources.Messages.FileNoExists.Replace("{0}", txtMapIconPosBitmap.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                Try
                    ' Decoding proves the icon file is a usable image. Passing it ends the map
                    ' icons section.
                    Using b As New Drawing.Bitmap(txtMapIconPosBitmap.Text)
                        ' true tutto ok
                    End Using
                Catch ex As Exception
                    If selectTab Then
                        TabControl1.SelectTab(mapicons.Name)
                    End If
                    txtMapIconPosBitmap.Focus()
                    MessageBox.Show(My.Resources.Messages.NotSuppFileImage.Replace("{0}", txtMapIconPosBitmap.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End Try
            End If
            ' Map comments: the opacity and both size fields must be non-empty.
            If tab Is Nothing OrElse tab Is mapcomments Then
                ' Map comments need three non-empty fields, checked in this order: opacity, width,
                ' height.
                If numMapCommentOpacity.Text = "" Then
                    If selectTab Then
                        TabControl1.SelectTab(mapcomments.Name)
                    End If
                    numMapCommentOpacity.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                ' Width and height are tested separately, so an empty height is reported only when
                ' the width has text.
                If numMapCommentSizeWidth.Text = "" Then
                    If selectTab Then
                        TabControl1.SelectTab(mapcomments.Name)
                    End If
                    numMapCommentSizeWidth.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                If numMapCommentSizeHeight.Text = "" Then
                    If selectTab Then
                        TabControl1.SelectTab(mapcomments.Name)
                    End If
                    numMapCommentSizeHeight.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
            End If
            ' Georef needs two bitmaps, checked one after the other with the same four steps. The
            ' warning bitmap is only looked at once the first one has passed.
            If tab Is Nothing OrElse tab Is georef Then
                ' The main georef bitmap is checked completely before the warning bitmap is looked
                ' at.
                If txtGeoRefPosBitmap.Text = "" Then
                    If selectTab Then
                        TabControl1.SelectTab(georef.Name)
                    End If
                    txtGeoRefPosBitmap.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                Dim fiBmp As IO.FileInfo
                Try
                    ' A malformed name for the main georef bitmap gets FileNotValid with that
                    ' box's text.
                    fiBmp = New IO.FileInfo(txtGeoRefPosBitmap.Text)
                Catch ex As Exception
                    If selectTab Then
                        TabControl1.SelectTab(georef.Name)
                    End If
                    txtGeoRefPosBitmap.Focus()
                    MessageBox.Show(My.Resources.Messages.FileNotValid.Replace("{0}", txtGeoRefPosBitmap.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End Try
                If Not fiBmp.Exists Then
                    If selectTab Then
                        TabControl1.SelectTab(georef.Name)
                    End If
                    txtGeoRefPosBitmap.Focus()
                    MessageBox.Show(My.Resources.Messages.FileNoExists.Replace("{0}", txtGeoRefPosBitmap.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                Try
                    ' The main bitmap must decode before the warning bitmap is considered at all.
                    Using b As New Drawing.Bitmap(txtGeoRefPosBitmap.Text)
                        ' true tutto ok
                    End Using
                Catch ex As Exception
                    If selectTab Then
                        TabControl1.SelectTab(georef.Name)
                    End If
                    txtGeoRefPosBitmap.Focus()
                    MessageBox.Show(My.Resources.Messages.NotSuppFileImage.Replace("{0}", txtGeoRefPosBitmap.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End Try
                ' The warning bitmap is required too. An empty box here is reported only after the
                ' main bitmap has passed all four steps.
                If txtGeoRefPosBitmapWarn.Text = "" Then
                    If selectTab Then
                        TabControl1.SelectTab(georef.Name)
                    End If
                    txtGeoRefPosBitmapWarn.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                Dim fiBmpWarn As IO.FileInfo
                Try
                    ' fiBmpWarn is a separate variable, so the FileInfo for the main bitmap is not
                    ' overwritten.
                    fiBmpWarn = New IO.FileInfo(txtGeoRefPosBitmapWarn.Text)
                Catch ex As Exception
                    If selectTab Then
                        TabControl1.SelectTab(georef.Name)
                    End If
                    txtGeoRefPosBitmapWarn.Focus()
                    MessageBox.Show(My.Resources.Messages.FileNotValid.Replace("{0}", txtGeoRefPosBitmapWarn.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End Try
                If Not fiBmpWarn.Exists Then
                    If selectTab Then
                        TabControl1.SelectTab(georef.Name)
                    End If
                    txtGeoRefPosBitmapWarn.Focus()
                    MessageBox.Show(My.Resources.Messages.FileNoExists.Replace("{0}", txtGeoRefPosBitmapWarn.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                Try
                    ' The warning bitmap gets the same decode test as the main one.
                    Using b As New Drawing.Bitmap(txtGeoRefPosBitmapWarn.Text)
                        ' true tutto ok
                    End Using
                Catch ex As Exception
                    If selectTab Then
                        TabControl1.SelectTab(georef.Name)
                    End If
                    txtGeoRefPosBitmapWarn.Focus()
                    MessageBox.Show(My.Resources.Messages.NotSuppFileImage.Replace("{0}", txtGeoRefPosBitmapWarn.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End Try
            End If
            ' vectdata: eight fields that must be non-empty. Angles, radius, circles and parts are
            ' not range checked here.
            If tab Is Nothing OrElse tab Is vectdata Then
                ' The vectdata fields are text-checked only. The first empty one, in the order
                ' they appear here, stops the check.
                If numVectNameMaxLen.Text = "" Then
                    If selectTab Then
                        TabControl1.SelectTab(vectdata.Name)
                    End If
                    numVectNameMaxLen.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                If numVectdataFillOpacity.Text = "" Then
                    If selectTab Then
                        TabControl1.SelectTab(vectdata.Name)
                    End If
                    numVectdataFillOpacity.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                ' The text rotation is required as text. Its value is not checked as an angle.
                If numVectdataTextRotation.Text = "" Then
                    If selectTab Then
                        TabControl1.SelectTab(vectdata.Name)
                    End If
                    numVectdataTextRotation.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                ' The start angle and total angle are both required but not compared with each
                ' other or with any bound.
                If numVectPieStartAngle.Text = "" Then
                    If selectTab Then
                        TabControl1.SelectTab(vectdata.Name)
                    End If
                    numVectPieStartAngle.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                If numVectPieTotAngle.Text = "" Then
                    If selectTab Then
                        TabControl1.SelectTab(vectdata.Name)
                    End If
                    numVectPieTotAngle.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                ' The radius is required only as non-empty text.
                If numVectPieRay.Text = "" Then
                    If selectTab Then
                        TabControl1.SelectTab(vectdata.Name)
                    End If
                    numVectPieRay.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                If numVectPieCircles.Text = "" Then
                    If selectTab Then
                        TabControl1.SelectTab(vectdata.Name)
                    End If
                    numVectPieCircles.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                ' This is the last vectdata check. Its failure focuses the parts field and selects
                ' the vectdata page.
                If numVectPieParts.Text = "" Then
                    If selectTab Then
                        TabControl1.SelectTab(vectdata.Name)
                    End If
                    numVectPieParts.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
            End If
            ' Routing needs three bitmaps, checked in the order start, intermediate, end. Each
            ' gets the four-step check, and a failure on one stops the check before the next.
            If tab Is Nothing OrElse tab Is routing Then
                ' Three routing bitmaps follow, in the order start, intermediate, end. An error on
                ' a later one can appear only once the earlier ones pass.
                If txtRoutingStartPosBitmap.Text = "" Then
                    If selectTab Then
                        TabControl1.SelectTab(routing.Name)
                    End If
                    txtRoutingStartPosBitmap.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                Dim fiBmp As IO.FileInfo
                Try
                    ' A malformed start bitmap name is caught and reported before the existence
                    ' test.
                    fiBmp = New IO.FileInfo(txtRoutingStartPosBitmap.Text)
                Catch ex As Exception
                    If selectTab Then
                        TabControl1.SelectTab(routing.Name)
                    End If
                    txtRoutingStartPosBitmap.Focus()
                    MessageBox.Show(My.Resources.Messages.FileNotValid.Replace("{0}", txtRoutingStartPosBitmap.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End Try
                If Not fiBmp.Exists Then
                    If selectTab Then
                        TabControl1.SelectTab(routing.Name)
                    End If
                    txtRoutingStartPosBitmap.Focus()
                    MessageBox.Show(My.Resources.Messages.FileNoExists.Replace("{0}", txtRoutingStartPosBitmap.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                Try
                    ' The empty Using body is enough: building the Bitmap is itself the test, and
                    ' disposal releases the file.
                    Using b As New Drawing.Bitmap(txtRoutingStartPosBitmap.Text)
                    End Using
                Catch ex As Exception
                    If selectTab Then
                        TabControl1.SelectTab(routing.Name)
                    End If
                    txtRoutingStartPosBitmap.Focus()
                    MessageBox.Show(My.Resources.Messages.NotSuppFileImage.Replace("{0}", txtRoutingStartPosBitmap.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End Try
                ' The intermediate bitmap is checked only after the start bitmap has loaded.
                If txtRoutingInterPosBitmap.Text = "" Then
                    If selectTab Then
                        TabControl1.SelectTab(routing.Name)
                    End If
                    txtRoutingInterPosBitmap.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                Dim fiInterBmp As IO.FileInfo
                Try
                    ' fiInterBmp is a separate local, so the start bitmap's FileInfo stays
                    ' untouched.
                    fiInterBmp = New IO.FileInfo(txtRoutingInterPosBitmap.Text)
                Catch ex As Exception
                    If selectTab Then
                        TabControl1.SelectTab(routing.Name)
                    End If
                    txtRoutingInterPosBitmap.Focus()
                    MessageBox.Show(My.Resources.Messages.FileNotValid.Replace("{0}", txtRoutingInterPosBitmap.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End Try
                If Not fiInterBmp.Exists Then
                    If selectTab Then
                        TabControl1.SelectTab(routing.Name)
                    End If
                    txtRoutingInterPosBitmap.Focus()
                    MessageBox.Show(My.Resources.Messages.FileNoExists.Replace("{0}", txtRoutingInterPosBitmap.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                Try
                    Using b As New Drawing.Bitmap(txtRoutingInterPosBitmap.Text)
                    End Using
                Catch ex As Exception
                    If selectTab Then
                        TabControl1.SelectTab(routing.Name)
                    End If
                    txtRoutingInterPosBitmap.Focus()
                    MessageBox.Show(My.Resources.Messages.NotSuppFileImage.Replace("{0}", txtRoutingInterPosBitmap.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End Try
                ' The end bitmap is the last routing check. Passing it moves on to the debug file
                ' checks.
                If txtRoutingEndPosBitmap.Text = "" Then
                    If selectTab Then
                        TabControl1.SelectTab(routing.Name)
                    End If
                    txtRoutingEndPosBitmap.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                Dim fiEndBmp As IO.FileInfo
                Try
                    ' fiEndBmp is the third FileInfo in this section. Each bitmap keeps its own
                    ' variable.
                    fiEndBmp = New IO.FileInfo(txtRoutingEndPosBitmap.Text)
                Catch ex As Exception
                    If selectTab Then
                        TabControl1.SelectTab(routing.Name)
                    End If
                    txtRoutingEndPosBitmap.Focus()
                    MessageBox.Show(My.Resources.Messages.FileNotValid.Replace("{0}", txtRoutingEndPosBitmap.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End Try
                If Not fiEndBmp.Exists Then
                    If selectTab Then
                        TabControl1.SelectTab(routing.Name)
                    End If
                    txtRoutingEndPosBitmap.Focus()
                    MessageBox.Show(My.Resources.Messages.FileNoExists.Replace("{0}", txtRoutingEndPosBitmap.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                Try
                    ' A failed decode of the end bitmap shows the unsupported-image message with
                    ' its path.
                    Using b As New Drawing.Bitmap(txtRoutingEndPosBitmap.Text)
                    End Using
                Catch ex As Exception
                    If selectTab Then
                        TabControl1.SelectTab(routing.Name)
                    End If
                    txtRoutingEndPosBitmap.Focus()
                    MessageBox.Show(My.Resources.Messages.NotSuppFileImage.Replace("{0}", txtRoutingEndPosBitmap.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End Try
            End If
            ' Debug files are optional. When a name is given, App.FileCanBeWritten is asked about
            ' it. Any non-empty result is taken as the error text and shown as it is, in place of
            ' a message from the resources.
            If tab Is Nothing OrElse tab Is gps Then
                ' An empty debug file name skips the check completely, so leaving it blank is
                ' always accepted.
                If txtGpsDebugFile.Text <> "" Then
                    Dim esito As String
                    ' App.FileCanBeWritten returns text, not a Boolean. Its result is the only
                    ' source of the error message on this page.
                    esito = App.FileCanBeWritten(txtGpsDebugFile.Text)
                    ' VB compares strings treating Nothing as empty, so a result of Nothing also
                    ' counts as success here, just like "".
                    If esito <> "" Then
                        If selectTab Then
                            TabControl1.SelectTab(gps.Name)
                        End If
                        txtGpsDebugFile.Focus()
                        ' The text from FileCanBeWritten is shown as it stands, so its wording and
                        ' language come from that function, not from the resources.
                        MessageBox.Show(esito, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End If
                End If
            End If
            ' The nmea debug file follows the same rule as the gps one: blank passes, otherwise
            ' FileCanBeWritten must return empty text.
            If tab Is Nothing OrElse tab Is nmea Then
                If txtNmeaDebugFile.Text <> "" Then
                    Dim esito As String
                    esito = App.FileCanBeWritten(txtNmeaDebugFile.Text)
                    If esito <> "" Then
                        If selectTab Then
                            TabControl1.SelectTab(nmea.Name)
                        End If
                        txtNmeaDebugFile.Focus()
                        MessageBox.Show(esito, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End If
                End If
            End If
            ' The navigation page checks its position bitmap first, then eight plain fields.
            If tab Is Nothing OrElse tab Is navig Then
                If txtNavPosBitmap.Text = "" Then
                    If selectTab Then
                        TabControl1.SelectTab(navig.Name)
                    End If
                    txtNavPosBitmap.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                Dim fiBmp As IO.FileInfo
                Try
                    ' A malformed navigation bitmap name is reported as not valid before any
                    ' existence test.
                    fiBmp = New IO.FileInfo(txtNavPosBitmap.Text)
                Catch ex As Exception
                    If selectTab Then
                        TabControl1.SelectTab(navig.Name)
                    End If
                    txtNavPosBitmap.Focus()
                    MessageBox.Show(My.Resources.Messages.FileNotValid.Replace("{0}", txtNavPosBitmap.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End Try
                If Not fiBmp.Exists Then
                    If selectTab Then
                        TabControl1.SelectTab(navig.Name)
                    End If
                    txtNavPosBitmap.Focus()
                    MessageBox.Show(My.Resources.Messages.FileNoExists.Replace("{0}", txtNavPosBitmap.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                Try
                    ' The bitmap must decode, or the unsupported-image message is shown and the
                    ' plain fields below are not checked.
                    Using b As New Drawing.Bitmap(txtNavPosBitmap.Text)
                        ' true tutto ok
                    End Using
                Catch ex As Exception
                    If selectTab Then
                        TabControl1.SelectTab(navig.Name)
                    End If
                    txtNavPosBitmap.Focus()
                    MessageBox.Show(My.Resources.Messages.NotSuppFileImage.Replace("{0}", txtNavPosBitmap.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End Try
                ' The tracklog time and distance are required as text only. Any non-empty value
                ' passes.
                If numTracklogTime.Text = "" Then
                    If selectTab Then
                        TabControl1.SelectTab(navig.Name)
                    End If
                    numTracklogTime.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                If numTracklogDistance.Text = "" Then
                    If selectTab Then
                        TabControl1.SelectTab(navig.Name)
                    End If
                    numTracklogDistance.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                If numDeltaAltitude.Text = "" Then
                    If selectTab Then
                        TabControl1.SelectTab(navig.Name)
                    End If
                    numDeltaAltitude.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                ' The two simulation timings are tested in this order, the NMEA one before the
                ' file one.
                If numTimeSimNmea.Text = "" Then
                    If selectTab Then
                        TabControl1.SelectTab(navig.Name)
                    End If
                    numTimeSimNmea.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                If numTimeSimFileNmea.Text = "" Then
                    If selectTab Then
                        TabControl1.SelectTab(navig.Name)
                    End If
                    numTimeSimFileNmea.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                ' The refresh time is required only as non-empty text, with no lower bound
                ' checked.
                If numTimeRefreshForm.Text = "" Then
                    If selectTab Then
                        TabControl1.SelectTab(navig.Name)
                    End If
                    numTimeRefreshForm.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                If numAnchorDistance.Text = "" Then
                    If selectTab Then
                        TabControl1.SelectTab(navig.Name)
                    End If
                    numAnchorDistance.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                ' This is the last navigation check. After it the talker page is checked when tab
                ' allows it.
                If numProximityWptDistance.Text = "" Then
                    If selectTab Then
                        TabControl1.SelectTab(navig.Name)
                    End If
                    numProximityWptDistance.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
            End If
            ' Talker: an optional debug file that must be writable, then a port that is required,
            ' numeric and in range, in that order.
            If tab Is Nothing OrElse tab Is talker Then
                ' The talker debug file is checked before the port, so an unwritable file is
                ' reported first even if the port is empty.
                If txtTalkerDebugFile.Text <> "" Then
                    Dim esito As String
                    esito = App.FileCanBeWritten(txtTalkerDebugFile.Text)
                    If esito <> "" Then
                        If selectTab Then
                            TabControl1.SelectTab(talker.Name)
                        End If
                        txtTalkerDebugFile.Focus()
                        MessageBox.Show(esito, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End If
                End If
                ' An empty port fails as a required field before the numeric test runs.
                If txtTalkerPort.Text = "" Then
                    If selectTab Then
                        TabControl1.SelectTab(talker.Name)
                    End If
                    txtTalkerPort.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                ' IsNumeric guards the conversion below. CDbl on text such as "abc" would throw
                ' and reach the outer handler, which ends the program.
                If IsNumeric(txtTalkerPort.Text) = False Then
                    If selectTab Then
                        TabControl1.SelectTab(talker.Name)
                    End If
                    txtTalkerPort.Focus()
                    MessageBox.Show(My.Resources.Messages.MustNumeric, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                ' The accepted range is 1025 to 65535, both ends included: 1024 and 65536 are
                ' rejected, while 1025 and 65535 pass. The bounds in the message below are
                ' literals and must be kept in step with this comparison.
                If CDbl(txtTalkerPort.Text) < 1025 Or CDbl(txtTalkerPort.Text) > 65535 Then
                    ' Or evaluates both conversions, which is harmless because the text is already
                    ' known to be numeric. For example "80" gives 80, which is below 1025 and
                    ' rejected, while "8080" passes.
                    If selectTab Then
                        TabControl1.SelectTab(talker.Name)
                    End If
                    txtTalkerPort.Focus()
                    ' RanValid takes the lower bound in {0} and the upper bound in {1}.
                    MessageBox.Show(My.Resources.Messages.RanValid.Replace("{0}", "1025").Replace("{1}", "65535"), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
            End If
            ' Listener follows the same rules as talker, with its own debug file and port box and
            ' the same 1025 to 65535 range.
            If tab Is Nothing OrElse tab Is listener Then
                ' Listener repeats the talker checks: optional writable debug file, then a
                ' required numeric port.
                If txtListenerDebugFile.Text <> "" Then
                    Dim esito As String
                    esito = App.FileCanBeWritten(txtListenerDebugFile.Text)
                    If esito <> "" Then
                        If selectTab Then
                            TabControl1.SelectTab(listener.Name)
                        End If
                        txtListenerDebugFile.Focus()
                        MessageBox.Show(esito, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End If
                End If
                If txtListenerPort.Text = "" Then
                    If selectTab Then
                        TabControl1.SelectTab(listener.Name)
                    End If
                    txtListenerPort.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                ' A non-numeric listener port, such as "abc", stops here with MustNumeric before
                ' any conversion is attempted.
                If IsNumeric(txtListenerPort.Text) = False Then
                    If selectTab Then
                        TabControl1.SelectTab(listener.Name)
                    End If
                    txtListenerPort.Focus()
                    MessageBox.Show(My.Resources.Messages.MustNumeric, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                ' The bounds are the same literals as for talker. 1025 and 65535 pass, while 1024
                ' and 65536 fail.
                If CDbl(txtListenerPort.Text) < 1025 Or CDbl(txtListenerPort.Text) > 65535 Then
                    If selectTab Then
                        TabControl1.SelectTab(listener.Name)
                    End If
                    txtListenerPort.Focus()
                    MessageBox.Show(My.Resources.Messages.RanValid.Replace("{0}", "1025").Replace("{1}", "65535"), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
            End If
            ' Webserver: two optional debug files, each of which must be writable when a name is
            ' given. No port is checked on this page.
            If tab Is Nothing OrElse tab Is webserver Then
                ' The receive debug file is checked before the send debug file, and each is
                ' optional.
                If txtWebserverDebugFileRx.Text <> "" Then
                    Dim esito As String
                    esito = App.FileCanBeWritten(txtWebserverDebugFileRx.Text)
                    If esito <> "" Then
                        If selectTab Then
                            TabControl1.SelectTab(webserver.Name)
                        End If
                        txtWebserverDebugFileRx.Focus()
                        MessageBox.Show(esito, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End If
                End If
                ' The send debug file gets its own FileCanBeWritten call. Its error text replaces
                ' the resource message.
                If txtWebserverDebugFileTx.Text <> "" Then
                    Dim esito As String
                    esito = App.FileCanBeWritten(txtWebserverDebugFileTx.Text)
                    If esito <> "" Then
                        If selectTab Then
                            TabControl1.SelectTab(webserver.Name)
                        End If
                        txtWebserverDebugFileTx.Focus()
                        MessageBox.Show(esito, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End If
                End If
            End If
            ' The three sound files are required and must exist. Unlike the images they are never
            ' opened, so a file in a format that cannot be played still passes. One FileInfo
            ' variable is reused for all three.
            If tab Is Nothing OrElse tab Is sounds Then
                ' fiSound is shared by the three sound checks. Each check assigns it before
                ' reading it, so a value from an earlier file is never tested again.
                Dim fiSound As IO.FileInfo
                If txtAnchorAlarm.Text = "" Then
                    If selectTab Then
                        TabControl1.SelectTab(sounds.Name)
                    End If
                    txtAnchorAlarm.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                ' This has to come after the empty check, because FileInfo on an empty string
                ' throws.
                Try
                    ' A malformed anchor alarm name gets FileNotValid and never reaches the Exists
                    ' test.
                    fiSound = New IO.FileInfo(txtAnchorAlarm.Text)
                Catch ex As Exception
                    If selectTab Then
                        TabControl1.SelectTab(sounds.Name)
                    End If
                    txtAnchorAlarm.Focus()
                    MessageBox.Show(My.Resources.Messages.FileNotValid.Replace("{0}", txtAnchorAlarm.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End Try
                ' Exists is the last test for a sound file. No attempt is made to open or play it.
                If Not fiSound.Exists Then
                    If selectTab Then
                        TabControl1.SelectTab(sounds.Name)
                    End If
                    txtAnchorAlarm.Focus()
                    MessageBox.Show(My.Resources.Messages.FileNoExists.Replace("{0}", txtAnchorAlarm.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                ' The approach sound is checked only once the anchor alarm sound has passed.
                If txtWptApproach.Text = "" Then
                    If selectTab Then
                        TabControl1.SelectTab(sounds.Name)
                    End If
                    txtWptApproach.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                Try
                    fiSound = New IO.FileInfo(txtWptApproach.Text)
                Catch ex As Exception
                    If selectTab Then
                        TabControl1.SelectTab(sounds.Name)
                    End If
                    txtWptApproach.Focus()
                    MessageBox.Show(My.Resources.Messages.FileNotValid.Replace("{0}", txtWptApproach.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End Try
                If Not fiSound.Exists Then
                    If selectTab Then
                        TabControl1.SelectTab(sounds.Name)
                    End If
                    txtWptApproach.Focus()
                    MessageBox.Show(My.Resources.Messages.FileNoExists.Replace("{0}", txtWptApproach.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                ' The proximity approach sound is the last sound file. Its checks mirror the two
                ' before it.
                If txtWptProximityApproach.Text = "" Then
                    If selectTab Then
                        TabControl1.SelectTab(sounds.Name)
                    End If
                    txtWptProximityApproach.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                Try
                    fiSound = New IO.FileInfo(txtWptProximityApproach.Text)
                Catch ex As Exception
                    If selectTab Then
                        TabControl1.SelectTab(sounds.Name)
                    End If
                    txtWptProximityApproach.Focus()
                    MessageBox.Show(My.Resources.Messages.FileNotValid.Replace("{0}", txtWptProximityApproach.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End Try
                ' Once this file exists, the sounds page passes and the proxy page is checked
                ' next.
                If Not fiSound.Exists Then
                    If selectTab Then
                        TabControl1.SelectTab(sounds.Name)
                    End If
                    txtWptProximityApproach.Focus()
                    MessageBox.Show(My.Resources.Messages.FileNoExists.Replace("{0}", txtWptProximityApproach.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
            End If
            ' A proxy host without a port fails. A port without a host is still checked below, and
            ' leaving both empty is accepted.
            If tab Is Nothing OrElse tab Is proxy Then
                ' VB's And evaluates both sides, which has no side effects here. For example host
                ' "proxy" with an empty port fails, and an empty host with an empty port passes.
                If txtProxyHost.Text <> "" And txtProxyPort.Text = "" Then
                    If selectTab Then
                        TabControl1.SelectTab(proxy.Name)
                    End If
                    txtProxyPort.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                ' An empty port passes here only because the check above has already ruled out a
                ' host without a port.
                If txtProxyPort.Text <> "" Then
                    ' For example "8O", written with a letter O, fails IsNumeric and gets
                    ' MustNumeric before any conversion.
                    If IsNumeric(txtProxyPort.Text) = False Then
                        If selectTab Then
                            TabControl1.SelectTab(proxy.Name)
                        End If
                        txtProxyPort.Focus()
                        MessageBox.Show(My.Resources.Messages.MustNumeric, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End If
                    ' This range starts at 1, unlike the talker and listener ports, which start at
                    ' 1025. Port 80, for example, passes here but is rejected there.
                    If CDbl(txtProxyPort.Text) < 1 Or CDbl(txtProxyPort.Text) > 65535 Then
                        ' For example "0" is rejected, "80" passes and "70000" is rejected. As
                        ' with the other ports, a valid value is the last check before the method
                        ' returns True.
                        If selectTab Then
                            TabControl1.SelectTab(proxy.Name)
                        End If
                        txtProxyPort.Focus()
                        ' The message bounds 1 and 65535 are literals that match the comparison
                        ' above and must be changed together with it.
                        MessageBox.Show(My.Resources.Messages.RanValid.Replace("{0}", "1").Replace("{1}", "65535"), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End If
                End If
            End If
            ' Reached only when every section chosen by tab has passed all its checks.
            Return True
        Catch ex As Exception
            ' Unexpected errors are not turned into False. The error is reported, and End then
            ' stops the whole application at once, so no further code in the caller runs.
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Function

End Class
