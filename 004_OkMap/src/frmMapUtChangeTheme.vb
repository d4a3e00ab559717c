' Moves vector objects (points, multipoints, polylines, polygons and pies) out of the other themes
' of a map and into one target theme that the user picks by its description. The caller must
' assign mMap before the form loads, because Load fills the combo box from
' mMap.vect.themeCollection. The Convert handler makes two passes with the same filters: the first
' only counts the matching objects so the progress bar can be sized, and the second moves them.
' The two passes share the mStop flag with the Cancel handler, and the flag is polled through
' Application.DoEvents. Whether the move finishes or is stopped, the main MDI form redraws the
' maps and refreshes its file manager.
Imports System.Windows.Forms
Imports System.ComponentModel
Imports Cartography
Imports Cartography.FunctionsVect
Imports WinForm

Friend Class frmMapUtChangeTheme
    ''' <summary>
    ''' Map whose themes are read and changed in place; it is never assigned here, so it must be set
    ''' before Load runs, or the resulting exception ends the application through FatalError.
    ''' </summary>
    Friend mMap As XsdMap.map
    ''' <summary>
    ''' Cancel request flag: cmdCancel_Click sets it, the move loops read it after each DoEvents,
    ''' and cmdConvert_Click resets it to False just before moving starts.
    ''' </summary>
    Private mStop As Boolean = False
#Region "Standard"
    ''' <summary>
    ''' Scales the designer layout with a factor of 100 and applies the colour theme from the
    ''' general preferences before the form is shown.
    ''' </summary>
    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        WinForm.FunctionsResolution.ResizeFormResolution(Me, 100)
        WinForm.FunctionsTheme.LoadTheme(Me, gPreferences.general.theme)
    End Sub
    ''' <summary>
    ''' Restores the saved layout under the same empty key that Closing uses to save it, and lists
    ''' the theme descriptions in collection order; the target is later resolved from the combo
    ''' text, not from the selected index.
    ''' </summary>
    Private Sub frmMapUtChangeTheme_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            FunctionsFrm.LoadLayout(Me, "")
            cmdCancel.ForeColor = FunctionsTheme.GetAlertColor(gPreferences.general.theme)

            ' With an empty themeCollection the loop body never runs, and the combo box stays
            ' empty.
            For num As Integer = 0 To mMap.vect.themeCollection.Count - 1
                cboNewTheme.Items.Add(mMap.vect.themeCollection(num).desc)
            Next

        Catch ex As Exception
            ' Any error here is fatal: the message is shown and End terminates the whole process,
            ' not just this form.
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>
    ''' Saves the window layout whenever the form closes, including a close through cmdClose_Click.
    ''' </summary>
    Private Sub frmMapUtChangeTheme_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
            FunctionsFrm.SaveLayout(Me, "")
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Validates the target, counts the objects that will move, switches the UI into progress mode,
    ''' moves the objects from the last index down to the first, and then restores the UI and
    ''' redraws the maps.
    ''' </summary>
    Private Sub cmdConvert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdConvert.Click
        Try

            ' An empty combo text means no target was given, so the handler stops before anything
            ' is counted or moved.
            If cboNewTheme.Text = "" Then
                cboNewTheme.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' The returned index is the target theme; any theme with this same index is skipped as
            ' a source in both passes, so objects are never moved onto their own theme.
            Dim newNumTheme As Integer = GetThemeNum(mMap, cboNewTheme.Text, gPreferences.vectorial.nameMaxLen)

            'Calcola selezionati
            Dim numSelected As Integer = 0
            ' Counting pass. A theme qualifies when optThemesSelected is unchecked, or when its
            ' selected value is set and True; an object qualifies the same way under
            ' optObjectsSelected. For example, with the target at index 1, only points checked and
            ' only selected objects, theme 0 holding 2 selected points out of 4 and theme 2
            ' holding 1 selected point out of 3, numSelected ends at 3.
            If chkPoints.Checked Then
                For numTheme As Integer = 0 To mMap.vect.themeCollection.Count - 1
                    If newNumTheme <> numTheme Then
                        ' The right side of Or tests IsNothing before reading the value with
                        ' AndAlso, so an unset selected value counts as not selected instead of
                        ' raising an error.
                        If (Not optThemesSelected.Checked) Or (optThemesSelected.Checked AndAlso Not IsNothing(mMap.vect.themeCollection(numTheme).selected) AndAlso mMap.vect.themeCollection(numTheme).selected) Then
                            For numPoints As Integer = 0 To mMap.vect.themeCollection(numTheme).pointsCollection.Count - 1
                                If (Not optObjectsSelected.Checked) Or (optObjectsSelected.Checked AndAlso Not IsNothing(mMap.vect.themeCollection(numTheme).pointsCollection(numPoints).selected) AndAlso mMap.vect.themeCollection(numTheme).pointsCollection(numPoints).selected) Then
                                    numSelected += 1
                                End If
                            Next
                        End If
                    End If
                Next
            End If
            ' Multipoints are counted with the same theme and object filters as points.
            If chkMultipoints.Checked Then
                For numTheme As Integer = 0 To mMap.vect.themeCollection.Count - 1
                    If newNumTheme <> numTheme Then
                        If (Not optThemesSelected.Checked) Or (optThemesSelected.Checked AndAlso Not IsNothing(mMap.vect.themeCollection(numTheme).selected) AndAlso mMap.vect.themeCollection(numTheme).selected) Then
                            For numMultiPoints As Integer = 0 To mMap.vect.themeCollection(numTheme).multiPointsCollection.Count - 1
                                If (Not optObjectsSelected.Checked) Or (optObjectsSelected.Checked AndAlso Not IsNothing(mMap.vect.themeCollection(numTheme).multiPointsCollection(numMultiPoints).selected) AndAlso mMap.vect.themeCollection(numTheme).multiPointsCollection(numMultiPoints).selected) Then
                                    numSelected += 1
                                End If
                            Next
                        End If
                    End If
                Next
            End If
            ' Polylines are counted with the same filters.
            If chkPolylines.Checked Then
                For numTheme As Integer = 0 To mMap.vect.themeCollection.Count - 1
                    If newNumTheme <> numTheme Then
                        If (Not optThemesSelected.Checked) Or (optThemesSelected.Checked AndAlso Not IsNothing(mMap.vect.themeCollection(numTheme).selected) AndAlso mMap.vect.themeCollection(numTheme).selected) Then
                            For numPolylines As Integer = 0 To mMap.vect.themeCollection(numTheme).polyLinesCollection.Count - 1
                                If (Not optObjectsSelected.Checked) Or (optObjectsSelected.Checked AndAlso Not IsNothing(mMap.vect.themeCollection(numTheme).polyLinesCollection(numPolylines).selected) AndAlso mMap.vect.themeCollection(numTheme).polyLinesCollection(numPolylines).selected) Then
                                    numSelected += 1
                                End If
                            Next
                        End If
                    End If
                Next
            End If
            ' Polygons are counted with the same filters.
            If chkPolygons.Checked Then
                For numTheme As Integer = 0 To mMap.vect.themeCollection.Count - 1
                    If newNumTheme <> numTheme Then
                        If (Not optThemesSelected.Checked) Or (optThemesSelected.Checked AndAlso Not IsNothing(mMap.vect.themeCollection(numTheme).selected) AndAlso mMap.vect.themeCollection(numTheme).selected) Then
                            For numPolygon As Integer = 0 To mMap.vect.themeCollection(numTheme).polygonsCollection.Count - 1
                                If (Not optObjectsSelected.Checked) Or (optObjectsSelected.Checked AndAlso Not IsNothing(mMap.vect.themeCollection(numTheme).polygonsCollection(numPolygon).selected) AndAlso mMap.vect.themeCollection(numTheme).polygonsCollection(numPolygon).selected) Then
                                    numSelected += 1
                                End If
                            Next
                        End If
                    End If
                Next
            End If
            ' Pies are counted with the same filters; after this block numSelected holds the total
            ' of all enabled object types.
            If chkPies.Checked Then
                For numTheme As Integer = 0 To mMap.vect.themeCollection.Count - 1
                    If newNumTheme <> numTheme Then
                        If (Not optThemesSelected.Checked) Or (optThemesSelected.Checked AndAlso Not IsNothing(mMap.vect.themeCollection(numTheme).selected) AndAlso mMap.vect.themeCollection(numTheme).selected) Then
                            For numPie As Integer = 0 To mMap.vect.themeCollection(numTheme).piesCollection.Count - 1
                                If (Not optObjectsSelected.Checked) Or (optObjectsSelected.Checked AndAlso Not IsNothing(mMap.vect.themeCollection(numTheme).piesCollection(numPie).selected) AndAlso mMap.vect.themeCollection(numTheme).piesCollection(numPie).selected) Then
                                    numSelected += 1
                                End If
                            Next
                        End If
                    End If
                Next
            End If

            ' When nothing matches, the handler exits before the UI changes, which also keeps the
            ' progress bar from getting a Maximum of zero.
            If numSelected <= 0 Then
                MessageBox.Show(My.Resources.Messages.NothingToConvert, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            ' Convert and Close are hidden for the whole move, so the DoEvents calls below cannot
            ' start a second conversion or close the form halfway; only Cancel stays available.
            Me.Cursor = Cursors.WaitCursor
            proStatus.Visible = True
            proStatus.Value = 0
            proStatus.Maximum = numSelected
            cmdCancel.Visible = True
            cmdConvert.Visible = False
            cmdClose.Visible = False
            ' Forces a repaint so the progress bar and Cancel button show before the long loop
            ' takes over the UI thread.
            Me.Refresh()
            'Conversione
            mStop = False
            ' Move pass for points. Each source list is walked from Count - 1 down to 0 because
            ' Remove shifts every later item down by one; walking backwards keeps the indexes that
            ' have not been visited yet valid.
            If chkPoints.Checked Then
                For numTheme As Integer = 0 To mMap.vect.themeCollection.Count - 1
                    If newNumTheme <> numTheme Then
                        If (Not optThemesSelected.Checked) Or (optThemesSelected.Checked AndAlso Not IsNothing(mMap.vect.themeCollection(numTheme).selected) AndAlso mMap.vect.themeCollection(numTheme).selected) Then
                            For numPoints As Integer = mMap.vect.themeCollection(numTheme).pointsCollection.Count - 1 To 0 Step -1
                                If (Not optObjectsSelected.Checked) Or (optObjectsSelected.Checked AndAlso Not IsNothing(mMap.vect.themeCollection(numTheme).pointsCollection(numPoints).selected) AndAlso mMap.vect.themeCollection(numTheme).pointsCollection(numPoints).selected) Then
                                    ' DoEvents lets a pending Cancel click run; when it has set
                                    ' mStop, the jump to Redraw skips all remaining objects and
                                    ' types. Objects already moved stay in the target theme.
                                    Application.DoEvents()
                                    If mStop Then GoTo Redraw
                                    ' The move pass uses the same conditions as the counting pass,
                                    ' and the target theme is never a source, so the number of
                                    ' increments equals numSelected.
                                    proStatus.Value += 1
                                    ' The object is appended to the target before it is removed
                                    ' from its source; because the target is a different theme,
                                    ' adding to it does not change the source list being walked.
                                    mMap.vect.themeCollection(newNumTheme).pointsCollection.Add(mMap.vect.themeCollection(numTheme).pointsCollection(numPoints))
                                    mMap.vect.themeCollection(numTheme).pointsCollection.Remove(mMap.vect.themeCollection(numTheme).pointsCollection(numPoints))
                                End If
                            Next
                        End If
                    End If
                Next
            End If
            ' Moves multipoints with the same backward walk, cancel check and Add-then-Remove
            ' order used for points.
            If chkMultipoints.Checked Then
                For numTheme As Integer = 0 To mMap.vect.themeCollection.Count - 1
                    If newNumTheme <> numTheme Then
                        If (Not optThemesSelected.Checked) Or (optThemesSelected.Checked AndAlso Not IsNothing(mMap.vect.themeCollection(numTheme).selected) AndAlso mMap.vect.themeCollection(numTheme).selected) Then
                            For numMultiPoints As Integer = mMap.vect.themeCollection(numTheme).multiPointsCollection.Count - 1 To 0 Step -1
                                If (Not optObjectsSelected.Checked) Or (optObjectsSelected.Checked AndAlso Not IsNothing(mMap.vect.themeCollection(numTheme).multiPointsCollection(numMultiPoints).selected) AndAlso mMap.vect.themeCollection(numTheme).multiPointsCollection(numMultiPoints).selected) Then
                                    Application.DoEvents()
                                    If mStop Then GoTo Redraw
                                    proStatus.Value += 1
                                    mMap.vect.themeCollection(newNumTheme).multiPointsCollection.Add(mMap.vect.themeCollection(numTheme).multiPointsCollection(numMultiPoints))
                                    mMap.vect.themeCollection(numTheme).multiPointsCollection.Remove(mMap.vect.themeCollection(numTheme).multiPointsCollection(numMultiPoints))
                                End If
                            Next
                        End If
                    End If
                Next
            End If
            ' Moves polylines with the same backward walk, cancel check and Add-then-Remove order.
            If chkPolylines.Checked Then
                For numTheme As Integer = 0 To mMap.vect.themeCollection.Count - 1
                    If newNumTheme <> numTheme Then
                        If (Not optThemesSelected.Checked) Or (optThemesSelected.Checked AndAlso Not IsNothing(mMap.vect.themeCollection(numTheme).selected) AndAlso mMap.vect.themeCollection(numTheme).selected) Then
                            For numPolylines As Integer = mMap.vect.themeCollection(numTheme).polyLinesCollection.Count - 1 To 0 Step -1
                                If (Not optObjectsSelected.Checked) Or (optObjectsSelected.Checked AndAlso Not IsNothing(mMap.vect.themeCollection(numTheme).polyLinesCollection(numPolylines).selected) AndAlso mMap.vect.themeCollection(numTheme).polyLinesCollection(numPolylines).selected) Then
                                    Application.DoEvents()
                                    If mStop Then GoTo Redraw
                                    proStatus.Value += 1
                                    mMap.vect.themeCollection(newNumTheme).polyLinesCollection.Add(mMap.vect.themeCollection(numTheme).polyLinesCollection(numPolylines))
                                    mMap.vect.themeCollection(numTheme).polyLinesCollection.Remove(mMap.vect.themeCollection(numTheme).polyLinesCollection(numPolylines))
                                End If
                            Next
                        End If
                    End If
                Next
            End If
            ' Moves polygons with the same backward walk, cancel check and Add-then-Remove order.
            If chkPolygons.Checked Then
                For numTheme As Integer = 0 To mMap.vect.themeCollection.Count - 1
                    If newNumTheme <> numTheme Then
                        If (Not optThemesSelected.Checked) Or (optThemesSelected.Checked AndAlso Not IsNothing(mMap.vect.themeCollection(numTheme).selected) AndAlso mMap.vect.themeCollection(numTheme).selected) Then
                            For numPolygon As Integer = mMap.vect.themeCollection(numTheme).polygonsCollection.Count - 1 To 0 Step -1
                                If (Not optObjectsSelected.Checked) Or (optObjectsSelected.Checked AndAlso Not IsNothing(mMap.vect.themeCollection(numTheme).polygonsCollection(numPolygon).selected) AndAlso mMap.vect.themeCollection(numTheme).polygonsCollection(numPolygon).selected) Then
                                    Application.DoEvents()
                                    If mStop Then GoTo Redraw
                                    proStatus.Value += 1
                                    mMap.vect.themeCollection(newNumTheme).polygonsCollection.Add(mMap.vect.themeCollection(numTheme).polygonsCollection(numPolygon))
                                    mMap.vect.themeCollection(numTheme).polygonsCollection.Remove(mMap.vect.themeCollection(numTheme).polygonsCollection(numPolygon))
                                End If
                            Next
                        End If
                    End If
                Next
            End If
            ' Moves pies with the same backward walk, cancel check and Add-then-Remove order; this
            ' is the last type processed.
            If chkPies.Checked Then
                For numTheme As Integer = 0 To mMap.vect.themeCollection.Count - 1
                    If newNumTheme <> numTheme Then
                        If (Not optThemesSelected.Checked) Or (optThemesSelected.Checked AndAlso Not IsNothing(mMap.vect.themeCollection(numTheme).selected) AndAlso mMap.vect.themeCollection(numTheme).selected) Then
                            For numPie As Integer = mMap.vect.themeCollection(numTheme).piesCollection.Count - 1 To 0 Step -1
                                If (Not optObjectsSelected.Checked) Or (optObjectsSelected.Checked AndAlso Not IsNothing(mMap.vect.themeCollection(numTheme).piesCollection(numPie).selected) AndAlso mMap.vect.themeCollection(numTheme).piesCollection(numPie).selected) Then
                                    Application.DoEvents()
                                    If mStop Then GoTo Redraw
                                    proStatus.Value += 1
                                    mMap.vect.themeCollection(newNumTheme).piesCollection.Add(mMap.vect.themeCollection(numTheme).piesCollection(numPie))
                                    mMap.vect.themeCollection(numTheme).piesCollection.Remove(mMap.vect.themeCollection(numTheme).piesCollection(numPie))
                                End If
                            Next
                        End If
                    End If
                Next
            End If
' Reached both when the move finishes and through GoTo after a cancel, so the redraw and UI
' restore below always run once moving has started.
Redraw:
            'Ridisegna
            frmMdi.SetMenuMdi(True)
            ' Redraws the open map windows so the moved objects show under their new theme.
            frmMdi.DrawMapForms(False, True, False, False, False, False, False, Nothing)
            'fileManagerRefresh
            frmMdi.RefreshFileManager()
            ' Undoes the progress-mode changes made before the move pass.
            proStatus.Visible = False
            cmdCancel.Visible = False
            cmdConvert.Visible = True
            cmdClose.Visible = True
            Me.Refresh()

            Me.Cursor = Cursors.Default
            ' mStop is still True after a cancel, because it is only reset when the next
            ' conversion starts, so it decides which result message is shown.
            If mStop Then
                MessageBox.Show(My.Resources.Messages.OperationAborted, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show(My.Resources.Messages.OperationOk, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            ' An error in either pass ends the process, so a partial move is never left open for
            ' further editing.
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Closing the form raises the Closing event, which saves the layout.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        Try
            Me.Close()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Only raises the flag; the move loop stops at its next DoEvents check, after the object being
    ''' moved at that moment has been moved.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        Try
            mStop = True
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
End Class
