' Handles the context menu of the tracks grid in a docked list form. The Opening handler decides
' whether the menu appears at all. It hides or shows the bulk and editing entries depending on
' mChoose, and it enables the link entries from the current track's Link column. Most commands
' read the current track row through the form's BindingContext on grdTracks.DataSource, turn it
' into a trkType with ImpostaTraccia, and pass it to another form, the CSV exporter or a modal
' tool whose output tracks go back through AddToDataSet. Any unexpected exception is passed to
' App.FatalError and then the End statement, which terminates the application.
Imports Cartography.XsdGpx
Imports Cartography

Partial Friend Class frmListTracks
	Inherits WeifenLuo.WinFormsUI.Docking.DockContent

	''' <summary>
	''' Manage the ContextMenuStrip Opening.
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="e"></param>
	''' <remarks></remarks>
	Private Sub ContextMenuStrip1_Opening(sender As System.Object,
										  e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
		Try

			' Cancelling when there is no current row stops the menu from opening, so no command
			' runs without a current binding item to read.
			If IsNothing(grdTracks.CurrentRow) Then
				e.Cancel = True
				Exit Sub
			End If
			' The grid's placeholder row for adding a track is not a committed track, so the menu
			' is suppressed there too.
			If grdTracks.CurrentRow.Index = grdTracks.NewRowIndex Then
				e.Cancel = True
				Exit Sub
			End If
			If grdTracks.IsCurrentRowDirty Then
				' A row edit is not yet complete.
				e.Cancel = True
				Exit Sub
			End If

			' The same menu instance is reused on every opening, so each entry hidden in choose
			' mode must be made visible again in the Else branch, or it would stay hidden
			' afterwards.
			If mChoose Then
				SelectAllToolStripMenuItem.Visible = False
				UnselectAllToolStripMenuItem.Visible = False
				ToolStripSeparator0.Visible = False

				AltitudesTimesToolStripMenuItem.Visible = False
				AltitudesTimesForSelectedToolStripMenuItem.Visible = False
				ToolStripSeparator1.Visible = False

				AltitudesTimesToolStripMenuItem.Visible = False
				AltitudesTimesForSelectedToolStripMenuItem.Visible = False
				OptimizeTrackToolStripMenuItem.Visible = False
				OptimizeTrackForSelectedToolStripMenuItem.Visible = False
				DuplicateTrackToolStripMenuItem.Visible = False
				InvertTrackToolStripMenuItem.Visible = False
				MergeSegmentsToolStripMenuItem.Visible = False
				AddToJoinTrackToolStripMenuItem.Visible = False
				ToolStripSeparator4.Visible = False
			Else
				SelectAllToolStripMenuItem.Visible = True
				UnselectAllToolStripMenuItem.Visible = True
				ToolStripSeparator0.Visible = True

				AltitudesTimesToolStripMenuItem.Visible = True
				AltitudesTimesForSelectedToolStripMenuItem.Visible = True
				ToolStripSeparator1.Visible = True

				AltitudesTimesToolStripMenuItem.Visible = True
				AltitudesTimesForSelectedToolStripMenuItem.Visible = True
				OptimizeTrackToolStripMenuItem.Visible = True
				OptimizeTrackForSelectedToolStripMenuItem.Visible = True
				DuplicateTrackToolStripMenuItem.Visible = True
				InvertTrackToolStripMenuItem.Visible = True
				MergeSegmentsToolStripMenuItem.Visible = True
				AddToJoinTrackToolStripMenuItem.Visible = True
				ToolStripSeparator4.Visible = True
			End If

			' The row is taken from the currency manager of the grid's data source rather than
			' from grdTracks.CurrentRow, which yields the underlying DataRow whatever sorting the
			' grid shows.
			Dim trackRow As DataRow = CType(Me.BindingContext _
														.Item(grdTracks.DataSource, "").Current, DataRowView).Row

			' Both link entries start disabled. Open Link needs only a non-empty Link. Properties
			' also needs the first decoded href to name a file that exists.
			OpenLinkToolStripMenuItem.Enabled = False
			ShowPropertiesToolStripMenuItem.Enabled = False
			If trackRow.Item("Link").ToString <> "" Then
				OpenLinkToolStripMenuItem.Enabled = True
				' Only the first link returned by DecodeGpxLinks is checked. A track with two
				' links is judged by its first href alone.
				Dim FileName As String = App.DecodeGpxLinks(trackRow.Item("Link").ToString)(0).href
				Dim Info As System.IO.FileInfo = Nothing
				' The FileInfo constructor throws on malformed paths, such as a web address with
				' characters invalid in a path. Swallowing that leaves Info as Nothing, so
				' Properties stays disabled and the error never reaches FatalError.
				Try
					Info = New System.IO.FileInfo(FileName)
				Catch ex As Exception
				End Try
				If Not IsNothing(Info) Then
					If Info.Exists Then
						ShowPropertiesToolStripMenuItem.Enabled = True
					End If
				End If
			End If

		Catch ex As Exception
			App.FatalError(New WinForm.ErrorMessage(ex))
			End
		End Try
	End Sub

	''' <summary>
	''' Select all Tracks
	''' </summary>
	''' <remarks></remarks>
	Private Sub SelectAllToolStripMenuItem_Click(sender As System.Object,
												 e As System.EventArgs) Handles SelectAllToolStripMenuItem.Click
		Try
			' Passing the binding source's Filter to Select applies the same row filter the grid
			' uses, so only tracks that pass it are ticked. Tracks hidden by the filter keep their
			' value.
			Dim rows() As DataRow = Dataset11.Tracks.Select _
				(TracksBindingSource.Filter)

			For Each row As DataRow In rows
				' Writing a column of a deleted row throws, so deleted and detached rows are
				' skipped.
				If row.RowState <> DataRowState.Deleted _
					And row.RowState <> DataRowState.Detached Then
					row.Item("Selected") = True
				End If
			Next row

		Catch ex As Exception
			App.FatalError(New WinForm.ErrorMessage(ex))
			End
		End Try
	End Sub

	''' <summary>
	''' Unselect all Tracks
	''' </summary>
	''' <remarks></remarks>
	Private Sub UnselectAllToolStripMenuItem_Click(sender As System.Object,
												   e As System.EventArgs) Handles UnselectAllToolStripMenuItem.Click
		Try
			' Mirrors Select All: only rows passing the grid's current filter are unticked.
			Dim rows() As DataRow = Dataset11.Tracks.Select _
				(TracksBindingSource.Filter)
			For Each row As DataRow In rows
				If row.RowState <> DataRowState.Deleted _
					And row.RowState <> DataRowState.Detached Then
					row.Item("Selected") = False
				End If

			Next row

		Catch ex As Exception
			App.FatalError(New WinForm.ErrorMessage(ex))
			End
		End Try
	End Sub

	''' <summary>
	''' Select all Highlighted Tracks
	''' </summary>
	''' <remarks></remarks>
	Private Sub SelectHighlightedToolStripMenuItem_Click(sender As System.Object,
														 e As System.EventArgs) _
														 Handles SelectHighlightedToolStripMenuItem.Click
		Try
			' This command works on the rows the user has highlighted in the grid, not on the
			' filtered table. It writes the checkbox column's cell rather than the DataRow.
			For I As Integer = 0 To grdTracks.RowCount - 1
				If grdTracks.Rows(I).Selected Then
					grdTracks.Rows(I).Cells(trkSelectedDataGridViewCheckBoxColumn.Name).Value = True
				End If
			Next

		Catch ex As Exception
			App.FatalError(New WinForm.ErrorMessage(ex))
			End
		End Try
	End Sub

	''' <summary>
	''' Unselect all Highlighted Tracks
	''' </summary>
	''' <remarks></remarks>
	Private Sub UnselectHighlightedToolStripMenuItem_Click(sender As System.Object,
														   e As System.EventArgs) _
														   Handles UnselectHighlightedToolStripMenuItem.Click
		Try
			' Mirrors the highlighted-select loop, clearing the checkbox of each highlighted grid
			' row.
			For I As Integer = 0 To grdTracks.RowCount - 1
				If grdTracks.Rows(I).Selected Then
					grdTracks.Rows(I).Cells(trkSelectedDataGridViewCheckBoxColumn.Name).Value = False
				End If
			Next

		Catch ex As Exception
			App.FatalError(New WinForm.ErrorMessage(ex))
			End
		End Try
	End Sub

	''' <summary>
	''' Open Track Link.
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="e"></param>
	''' <remarks></remarks>
	Private Sub OpenLinkToolStripMenuItem_Click(sender As System.Object,
												e As System.EventArgs) _
												Handles OpenLinkToolStripMenuItem.Click
		Try
			Dim trackRow As DataRow = CType(Me.BindingContext _
														.Item(grdTracks.DataSource, "").Current, DataRowView).Row
			' An empty Link makes the command a no-op.
			If trackRow.Item("Link").ToString = "" Then Exit Sub
			' The first decoded href is opened with the photo preferences' openWith setting. A
			' non-empty returned string is treated as an error message and shown to the user.
			Dim ris As String = App.OpenLinkFile(App.DecodeGpxLinks(trackRow.Item("Link").ToString)(0).href _
															, App.gPreferences.photo.openWith)
			If ris <> "" Then
				MessageBox.Show(ris, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
			End If
		Catch ex As Exception
			App.FatalError(New WinForm.ErrorMessage(ex))
			End
		End Try
	End Sub

	''' <summary>
	''' Display file properties.
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="e"></param>
	''' <remarks></remarks>
	Private Sub ShowPropertiesToolStripMenuItem_Click(sender As System.Object,
													  e As System.EventArgs) _
													  Handles ShowPropertiesToolStripMenuItem.Click
		Try
			Dim trackRow As DataRow = CType(Me.BindingContext _
														.Item(grdTracks.DataSource, "").Current, DataRowView).Row
			' The Opening checks are repeated here because the file can disappear between opening
			' the menu and clicking the entry.
			If trackRow.Item("Link").ToString = "" Then Exit Sub
			Dim FileName As String = App.DecodeGpxLinks(trackRow.Item("Link").ToString)(0).href
			Dim Info As System.IO.FileInfo = Nothing
			' A path FileInfo cannot parse leaves Info as Nothing, and nothing is shown.
			Try
				Info = New System.IO.FileInfo(FileName)
			Catch ex As Exception
			End Try
			If Not IsNothing(Info) Then
				If Info.Exists Then
					App.ShowFileProperties(FileName)
				End If
			End If
		Catch ex As Exception
			App.FatalError(New WinForm.ErrorMessage(ex))
			End
		End Try
	End Sub

	''' <summary>
	'''  Display statistics.
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="e"></param>
	''' <remarks></remarks>
	Private Sub StatisticsToolStripMenuItem_Click(sender As System.Object,
												   e As System.EventArgs) Handles StatisticsToolStripMenuItem.Click
		Try
			Dim trackRow As DataRow = CType(Me.BindingContext _
														.Item(grdTracks.DataSource, "").Current, DataRowView).Row

			Dim frm As New frmAttribTrackStats()
			' mTrks is sized to a single element because statistics are built for the current
			' track only.
			ReDim frm.mTrks(0)
			'Track
			frm.mTrks(0) = ImpostaTraccia(trackRow)
			' The statistics form is shown as a floating window of frmMdi's dock panel. The
			' handler does not wait for it to close.
			FunctionsFrm.VisualizzaForm(frm, frmMdi.DockPanel1, WeifenLuo.WinFormsUI.Docking.DockState.Float, frmMdi, False)

		Catch ex As Exception
			App.FatalError(New WinForm.ErrorMessage(ex))
			End
		End Try
	End Sub

	''' <summary>
	'''  Display graphs.
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="e"></param>
	''' <remarks></remarks>
	Private Sub GraphsToolStripMenuItem_Click(sender As System.Object,
												   e As System.EventArgs) Handles GraphsToolStripMenuItem.Click
		Try
			Dim trackRow As DataRow = CType(Me.BindingContext _
														.Item(grdTracks.DataSource, "").Current, DataRowView).Row
			' The graphs form takes one track through mTrk rather than an array.
			Dim frm As New frmAttribTrackGraphs()
			'Traccia
			frm.mTrk = ImpostaTraccia(trackRow)
			FunctionsFrm.VisualizzaForm(frm, frmMdi.DockPanel1, WeifenLuo.WinFormsUI.Docking.DockState.Float, frmMdi, False)
		Catch ex As Exception
			App.FatalError(New WinForm.ErrorMessage(ex))
			End
		End Try
	End Sub

	''' <summary>
	'''  Export data.
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="e"></param>
	''' <remarks></remarks>
	Private Sub ExportDataToolStripMenuItem_Click(sender As System.Object,
										  e As System.EventArgs) _
										  Handles ExportDataToolStripMenuItem.Click
		Try
			Dim trackRow As DataRow = CType(Me.BindingContext _
														.Item(grdTracks.DataSource, "").Current, DataRowView).Row

			'Track
			Dim trk As trkType = ImpostaTraccia(trackRow)

			' The save dialog starts in the Documents folder and suggests the track name as the
			' file name. OverwritePrompt asks before an existing file is replaced.
			Dim dialog As New SaveFileDialog
			dialog.Title = Me.Text
			dialog.CheckFileExists = False
			dialog.CheckPathExists = True
			dialog.OverwritePrompt = True
			dialog.ValidateNames = True
			dialog.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
			dialog.FileName = trk.name
			dialog.Filter = "CSV file (*.csv)|*.csv|All Files|*.*"

			If dialog.ShowDialog() <> DialogResult.OK Then
				Return
			End If

			' The wait cursor is set before the computation and the write. The inner Finally
			' restores it whether the export succeeds or fails.
			Me.Cursor = Cursors.WaitCursor
			Dim values As FunctionsGpx.TrkComputeDataType = FunctionsGpx.TrkComputeData(trk, True, True)
			Try
				FunctionsGpx.TrkExportCsv(dialog.FileName, trk, values)
			Catch ex As Exception
				MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
				Return
			Finally
				Me.Cursor = Cursors.Default
			End Try

			' Opening the file is offered only after a successful write.
			Dim ris As DialogResult =
			 MessageBox.Show(My.Resources.Messages.OpenFile, Text,
							 MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
			If ris = Windows.Forms.DialogResult.Yes Then
				' Open the exported file
				Using ie As New Process
					ie.StartInfo.FileName = dialog.FileName
					' UseShellExecute lets the shell choose the program associated with the file's
					' extension.
					ie.StartInfo.UseShellExecute = True
					ie.StartInfo.CreateNoWindow = False
					Try
						ie.Start()
					Catch ex As Exception
						' A failure to start is reported with the path substituted for {0} in the
						' ErrorOpeningFile message.
						MessageBox.Show(My.Resources.Messages.ErrorOpeningFile.Replace("{0}", ie.StartInfo.FileName), Text,
										  MessageBoxButtons.OK, MessageBoxIcon.Stop)
						Return
					End Try
				End Using
			End If
		Catch ex As Exception
			App.FatalError(New WinForm.ErrorMessage(ex))
			End
		End Try
	End Sub

	''' <summary>
	''' Request Elevation and time by Internet
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="e"></param>
	''' <remarks></remarks>
	Private Sub AltitudesTimesToolStripMenuItem_Click(sender As System.Object,
													  e As System.EventArgs) _
													  Handles AltitudesTimesToolStripMenuItem.Click
		Try
			Dim trackRow As DataRow = CType(Me.BindingContext _
									.Item(grdTracks.DataSource, "").Current, DataRowView).Row

			' A track without points is ignored, so the utility never receives an empty track.
			If trackRow.GetChildRows("Track Points").Length = 0 Then Exit Sub

			Dim frm As New frmMdiUtTrackAltitudesTimes
			frm.mTrkInput = New List(Of trkType)
			Dim trk As trkType = ImpostaTraccia(trackRow)
			frm.mTrkInput.Add(trk)
			' The tool runs modally and reads mTrkInput. A Nothing mTrkOutput afterwards means no
			' result, and the dataset is left unchanged.
			frm.ShowDialog()
			If IsNothing(frm.mTrkOutput) Then Exit Sub

			' A single track was sent in, so only the first output track is taken and passed to
			' AddToDataSet. The points grid is then invalidated so it repaints.
			Dim newTrk As trkType = frm.mTrkOutput(0)
			AddToDataSet(newTrk)
			' Redraw grdTrkPoint
			grdTrackPoints.Invalidate()
		Catch ex As Exception
			App.FatalError(New WinForm.ErrorMessage(ex))
			End
		End Try
	End Sub

	''' <summary>
	''' Request Elevation and time by Internet for Selected
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="e"></param>
	''' <remarks></remarks>
	Private Sub AltitudesTimesForSelectedToolStripMenuItem_Click(sender As System.Object,
																 e As System.EventArgs) _
																 Handles AltitudesTimesForSelectedToolStripMenuItem.Click
		Try
			Dim trks As New List(Of trkType)
			' The whole Tracks table is walked, not the filtered view, so ticked tracks hidden by
			' the current filter are included. A null Selected value counts as unticked.
			For Each row As Dataset1.TracksRow In Dataset11.Tracks
				If row.RowState <> DataRowState.Deleted _
						And row.RowState <> DataRowState.Detached Then
					If Not IsDBNull(row.Item("Selected")) Then
						' Is Selected?
						If CBool(row.Item("Selected")) Then
							Dim trk As trkType = ImpostaTraccia(row)
							trks.Add(trk)
						End If
					End If
				End If
			Next row

			' With no ticked track, the tool dialog is not opened at all.
			If trks.Count = 0 Then Exit Sub

			Dim frm As New frmMdiUtTrackAltitudesTimes
			frm.mTrkInput = trks
			frm.ShowDialog()
			If IsNothing(frm.mTrkOutput) Then Exit Sub

			' Every track the tool returns is passed to AddToDataSet, in the order the tool gives
			' them.
			For Each newTrk As trkType In frm.mTrkOutput
				AddToDataSet(newTrk)
			Next

			' Redraw grdTrkPoint
			grdTrackPoints.Invalidate()
		Catch ex As Exception
			App.FatalError(New WinForm.ErrorMessage(ex))
			End
		End Try
	End Sub

	''' <summary>
	''' Optimize track
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="e"></param>
	''' <remarks></remarks>
	Private Sub OptimizeTrackToolStripMenuItem_Click(sender As System.Object,
													 e As System.EventArgs) _
													 Handles OptimizeTrackToolStripMenuItem.Click
		Try
			Dim trackRow As DataRow = CType(Me.BindingContext _
									.Item(grdTracks.DataSource, "").Current, DataRowView).Row

			' As with altitudes and times, a track without points never reaches the optimizer.
			If trackRow.GetChildRows("Track Points").Length = 0 Then Exit Sub

			Dim frm As New frmMdiUtTrackOptimizer
			frm.mTrkInput = New List(Of trkType)
			Dim trk As trkType = ImpostaTraccia(trackRow)
			frm.mTrkInput.Add(trk)
			frm.ShowDialog()
			' The optimizer signals no result with a Nothing mTrkOutput. Otherwise its first track
			' is stored, since only one was sent in.
			If IsNothing(frm.mTrkOutput) Then Exit Sub

			Dim newTrk As trkType = frm.mTrkOutput(0)
			AddToDataSet(newTrk)
			' Redraw grdTrkPoint
			grdTrackPoints.Invalidate()
		Catch ex As Exception
			App.FatalError(New WinForm.ErrorMessage(ex))
			End
		End Try
	End Sub

	''' <summary>
	''' Optimize track for selected
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="e"></param>
	''' <remarks></remarks>
	Private Sub OptimizeTrackForSelectedToolStripMenuItem_Click(sender As System.Object,
																 e As System.EventArgs) _
																 Handles OptimizeTrackForSelectedToolStripMenuItem.Click
		Try
			Dim trks As New List(Of trkType)
			' Gathers ticked tracks from the entire table, regardless of the grid filter. Rows
			' whose Selected value is null are left out.
			For Each row As Dataset1.TracksRow In Dataset11.Tracks
				If row.RowState <> DataRowState.Deleted _
						And row.RowState <> DataRowState.Detached Then
					If Not IsDBNull(row.Item("Selected")) Then
						' Is Selected?
						If CBool(row.Item("Selected")) Then
							Dim trk As trkType = ImpostaTraccia(row)
							trks.Add(trk)
						End If
					End If
				End If
			Next row

			If trks.Count = 0 Then Exit Sub

			Dim frm As New frmMdiUtTrackOptimizer
			frm.mTrkInput = trks
			frm.ShowDialog()
			' No optimizer output leaves the dataset untouched. Otherwise each returned track is
			' added in turn.
			If IsNothing(frm.mTrkOutput) Then Exit Sub

			For Each newTrk As trkType In frm.mTrkOutput
				AddToDataSet(newTrk)
			Next

			' Redraw grdTrkPoint
			grdTrackPoints.Invalidate()
		Catch ex As Exception
			App.FatalError(New WinForm.ErrorMessage(ex))
			End
		End Try
	End Sub

	''' <summary>
	'''  Duplicate Row Track.
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="e"></param>
	''' <remarks></remarks>
	Private Sub DuplicateTrackToolStripMenuItem_Click(sender As System.Object,
													  e As System.EventArgs) Handles DuplicateTrackToolStripMenuItem.Click
		Try
			Dim trackRow As DataRow = CType(Me.BindingContext _
											.Item(grdTracks.DataSource, "").Current, DataRowView).Row
			Dim Name As String
			' The copy's name gets a "C." prefix and is cut by TruncateTrim to the preference's
			' nameMaxLen; for example, "Ridge" becomes "C.Ridge". A null name gives "C." alone.
			If IsDBNull(trackRow.Item("Name")) Then
				Name = "C."
			Else
				Name = Functions.TruncateTrim("C." & trackRow.Item("Name"), App.gPreferences.track.nameMaxLen)
			End If

			' A track with no points is not duplicated. The name computed above is then discarded.
			If trackRow.GetChildRows("Track Points").Length = 0 Then Exit Sub

			' Duplicate Track
			Dim newRow As DataRow = Dataset11.Tracks.NewRow()
			' Every column is copied by position, including IndexTrk, which is overwritten next.
			For I As Integer = 0 To newRow.ItemArray.GetLength(0) - 1
				newRow(I) = trackRow(I)
			Next I

			' New Primary key
			Dim IndexTrk As Integer = GetPrimarykey(Dataset11.Tracks, "IndexTrk")
			newRow.Item("IndexTrk") = IndexTrk
			If Name <> "" Then newRow.Item("Name") = Name
			Try
				' If adding the track row throws, the TrkExists message is shown and no points are
				' copied, so no orphan points are created.
				Dataset11.Tracks.Rows.Add(newRow)
			Catch ex As Exception
				MessageBox.Show(My.Resources.Messages.TrkExists, Text,
				 MessageBoxButtons.OK, MessageBoxIcon.Error)
				Exit Sub
			End Try

			' Duplicate Track Points
			Dim rowsP As DataRow() = trackRow.GetChildRows("Track Points", DataRowVersion.Current)
			For Each rowP As DataRow In rowsP
				Dim newRowP As DataRow = Dataset11.TracksPoints.NewRow()
				For I As Integer = 0 To newRowP.ItemArray.GetLength(0) - 1
					newRowP(I) = rowP(I)
				Next I
				' Each copied point is re-pointed to the new track's key. Without this, the copies
				' would belong to the original track.
				newRowP.Item("IndexTrk") = newRow.Item("IndexTrk")
				Dataset11.TracksPoints.Rows.Add(newRowP)
			Next rowP

		Catch ex As Exception
			App.FatalError(New WinForm.ErrorMessage(ex))
			End
		End Try
	End Sub

End Class
