' Shows statistics for a set of GPX tracks in one grid, either as one row per statistic (vertical,
' grouped by measure or by kind of value) or as one row per track with a column per statistic
' (horizontal). RefreshData does the work: for each entry of mTrks it calls
' FunctionsGpx.TrkComputeData, turns each available figure into text in the user's units, fills
' the matching table of Dataset11 and binds it through that table's binding source. The radio
' buttons, the refresh button and the focus events all call it again. mRefreshActive keeps these
' calls from overlapping and blocks closing while a rebuild runs. Menu commands map the current
' row's TrkId back to mTrks.
Imports System.IO
Imports WinForm
Imports Cartography
Imports Cartography.FunctionsCoord
Imports System.ComponentModel
Imports System.Math

''' <summary>
''' The form keeps no track data of its own: mTrks is handed in from outside and read on every
''' refresh, while Dataset11 and the two binding sources are rebuilt from it each time. Only one of
''' the two tables is bound at a time, and code below tells which one by comparing
''' grdTrackStatistics.DataSource with each binding source.
''' </summary>
Friend Class frmAttribTrackStats
    ''' <summary>
    ''' Sort expression for the vertical binding source. Rows group by track index first, then by
    ''' Id, which RefreshData numbers 1, 2, 3 in the order it adds rows, so the grid keeps the order
    ''' the code writes rather than any alphabetical order.
    ''' </summary>
    Const cSortStatisticsVertical As String = "TrkId, Id"
    ''' <summary>
    ''' Used both as the horizontal sort expression and as the name of the track-index column in
    ''' both tables. AddTrackStatisticsVertical and the menu commands rely on that column existing
    ''' in the vertical table as well.
    ''' </summary>
    Const cSortStatisticsHorizontal As String = "TrkId"
    ''' <summary>
    ''' Keys under which grdTrackStatistics saves and loads the user layout of each view, so
    ''' switching views does not mix column widths or order between the two tables.
    ''' </summary>
    Const cVertical As String = "Vertical"
    Const cHorizontal As String = "Horizontal"

    ''' <summary>
    ''' Tracks to report on, set by the code that opens the form. A track's position in this array
    ''' is the TrkId stored in every grid row, and the menu commands index back into the array with
    ''' that value, so the array must not be reordered while the form shows rows built from it.
    ''' Nothing entries are allowed and produce rows with empty values.
    ''' </summary>
    Friend mTrks() As Cartography.XsdGpx.trkType
    ''' <summary>
    ''' Starting view and starting vertical order. Form_Load reads these two fields only to tick the
    ''' matching radio buttons, and the radio buttons alone decide what RefreshData builds from then
    ''' on.
    ''' </summary>
    Friend mView As ViewType = ViewType.Vertical
    Friend mOrderBy As OrderByType = OrderByType.MeasureUnit

    ''' <summary>
    ''' Re-entrancy guard for RefreshData. It is set while a rebuild runs, so nested calls from
    ''' focus events, radio changes or the Application.DoEvents at the end of the rebuild return at
    ''' once, and Form_Closing refuses to close mid-rebuild.
    ''' </summary>
    Private mRefreshActive As Boolean = False

#Region "Form"
    ''' <summary>
    ''' Scaling and theme are applied after InitializeComponent because both work on the controls it
    ''' creates.
    ''' </summary>
    Public Sub New()
        ' Chiamata richiesta da Progettazione Form Windows.
        InitializeComponent()

        ' Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent
        ResizeFormResolution(Me, 100)
        LoadTheme(Me, App.gPreferences.general.theme)
    End Sub

    ''' <summary>
    ''' Sets up the form in a fixed order: restore the form layout, swap in demo data when the key
    ''' check fails, tick the radio buttons from mView and mOrderBy, fill the grid, then attach the
    ''' grid handlers. Ticking a radio button raises its CheckedChanged handler, which may itself
    ''' call RefreshData. The mRefreshActive and visibility guards in RefreshData keep two rebuilds
    ''' from running at the same time.
    ''' </summary>
    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' imposta style prima del load
            LoadLayout(Me, "")

            'carica dati
            If Not LicenseKeyMatches(gUok34faq, jfhfnd78()) Then
                ' When the key check fails, the caller's tracks are replaced by the first track of
                ' demo.gpx, found beside the executable. If that file or its first track cannot be
                ' read, the exception goes to FatalError like any other error in this handler.
                Dim objTmp As XsdGpx.gpx = LoadGpx(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "demo.gpx"))
                ' ReDim creates a new one-element array, so from here on the form no longer refers
                ' to the array the caller assigned.
                ReDim mTrks(0)
                mTrks(0) = objTmp.trkCollection(0)
            End If

            'imposta controlli
            If mView = ViewType.Vertical Then optVertical.Checked = True
            If mView = ViewType.Horizontal Then optHorizontal.Checked = True
            If mOrderBy = OrderByType.MeasureUnit Then optMeasure.Checked = True
            If mOrderBy = OrderByType.Type Then optType.Checked = True
            ' The order-by group only matters for the vertical table, so its visibility follows
            ' the vertical option, here and in both view handlers.
            grbOrderBy.Visible = optVertical.Checked

            'visualizza dati
            RefreshData()

            'Add handlers
            AddHandlersDataGridView(grdTrackStatistics)
        Catch Ex As Exception
            ' Here, as in every handler of the form, an exception is reported through FatalError,
            ' and End then terminates the application. The exceptions are a few local catches
            ' noted below.
            FatalError(New ErrorMessage(Ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Runs after the form first appears, so the demo notice shows over a visible form that already
    ''' holds the demo track loaded in Form_Load. It repeats the key comparison rather than keeping
    ''' the earlier result.
    ''' </summary>
    Private Sub frmAttribTrackStats_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Try
            If Not LicenseKeyMatches(gUok34faq, jfhfnd78()) Then
                MessageBox.Show(My.Resources.Messages.VersioneDemoDatiDimostrativi)
            End If
        Catch Ex As Exception
            FatalError(New ErrorMessage(Ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Closing is refused while RefreshData is running, because its Application.DoEvents can
    ''' process a close request while the dataset and grid are only half rebuilt. Otherwise the form
    ''' layout is stored, and so is the grid layout of whichever view is bound, under the same keys
    ''' that RefreshData saves and loads.
    ''' </summary>
    Private Sub Form_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing
        Try
            If WaitDrawing() Then
                e.Cancel = True
                Exit Sub
            End If

            'salva il layout
            SaveLayout(Me, "")

            'save grid
            If Not IsNothing(grdTrackStatistics.DataSource) Then
                ' Comparing the DataSource by identity with each binding source picks the layout
                ' key. If the grid is unbound, for example after an early exit from RefreshData,
                ' no grid layout is saved.
                If grdTrackStatistics.DataSource Is TrackStatisticsBindingSourceVertical Then grdTrackStatistics.SaveLayout(cVertical)
                If grdTrackStatistics.DataSource Is TrackStatisticsBindingSourceHorizontal Then grdTrackStatistics.SaveLayout(cHorizontal)
            End If

        Catch Ex As Exception
            FatalError(New ErrorMessage(Ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Both Enter and GotFocus rebuild the grid, so the statistics follow any change made to the
    ''' track objects while the form was in the background. A call that arrives while a rebuild is
    ''' still running returns through the mRefreshActive guard.
    ''' </summary>
    Private Sub frmAttribTrackStats_GotFocus_Enter(sender As Object, e As EventArgs) Handles MyBase.Enter, MyBase.GotFocus
        Try
            RefreshData()
        Catch Ex As Exception
            FatalError(New ErrorMessage(Ex))
            End
        End Try
    End Sub
#End Region

#Region "GridView Events"
    ''' <summary>
    ''' Attached at runtime by AddHandlersDataGridView rather than through Handles, so the same
    ''' handlers can serve any DataGridViewPlus passed to it. Each one casts the sender and checks
    ''' the grid's name. This one clears the row's error text first, then returns early for rows not
    ''' being edited, for input equal to the stored value, and for empty input.
    ''' </summary>
    Private Sub DataGridViewCellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)

            grd.Rows(e.RowIndex).ErrorText = String.Empty

            If Not grd.IsCurrentRowDirty Then Exit Sub

            'Check input only in edit row
            'The user could to leave the row without change any value
            If Not IsNothing(grd.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                ' The stored value and the typed input are compared as text: a cell holding 12
                ' with typed text "12" exits here because nothing changed. A cell with no stored
                ' value skips this comparison and goes on to the empty-input test.
                If e.FormattedValue.ToString = grd.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString Then Exit Sub
            End If

            'This event is activated for a grid without data
            'In case of string with empty character row is current 
            If String.IsNullOrEmpty(e.FormattedValue.ToString) Then Exit Sub

            If grd.Name = grdTrackStatistics.Name Then
                Dim sColName As String = grd.Columns(e.ColumnIndex).Name
            End If

        Catch Ex As Exception
            FatalError(New ErrorMessage(Ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewCellValidated(sender As Object, e As DataGridViewCellEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)

            If grd.Name = grdTrackStatistics.Name Then
                Dim sColName As String = grd.Columns(e.ColumnIndex).Name
            End If

        Catch Ex As Exception
            FatalError(New ErrorMessage(Ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Clears the row error and every cell error of the row before any check, so messages from an
    ''' earlier failed validation do not linger when the user leaves the row. Rows that are
    ''' unchanged, or whose first cell is still empty, stop there. The e.Cancel tests end processing
    ''' as soon as an earlier step has rejected the row.
    ''' </summary>
    Private Sub DataGridViewRowValidating(sender As Object, e As DataGridViewCellCancelEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)

            grd.Rows(e.RowIndex).ErrorText = String.Empty

            For i As Integer = 0 To grd.Rows(e.RowIndex).Cells.Count - 1
                grd.Rows(e.RowIndex).Cells(i).ErrorText = String.Empty
            Next

            If Not grd.IsCurrentRowDirty Then Exit Sub

            If IsNothing(grd.CurrentRow.Cells(0).Value) Then Exit Sub

            If grd.Name = grdTrackStatistics.Name Then
            End If

            If e.Cancel Then Exit Sub

            ' Whether the row is new is read from the current item of the grid's CurrencyManager.
            ' For a DataTable source that item is a DataRowView, and IsNew is true for a row added
            ' through the grid but not yet committed.
            If CType(grd.BindingContext(grd.DataSource, grd.DataMember).Current, DataRowView).IsNew Then
                If grd.Name = grdTrackStatistics.Name Then
                End If
            End If

            If e.Cancel Then Exit Sub

            If grd.Name = grdTrackStatistics.Name Then
            End If

        Catch Ex As Exception
            FatalError(New ErrorMessage(Ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewUserAddedRow(sender As Object, e As DataGridViewRowEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)

            ' Rows.Count - 2 addresses the row the user just added, because the grid keeps its
            ' empty new-row placeholder as the last row.
            Dim row As DataGridViewRow = grd.Rows(grd.Rows.Count - 2)

            If grd.Name = grdTrackStatistics.Name Then

            End If
        Catch Ex As Exception
            FatalError(New ErrorMessage(Ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' The deleting and deleted handlers follow the same pattern as the others: they check which
    ''' grid raised the event and let e.Cancel end processing once it is set.
    ''' </summary>
    Private Sub DataGridViewUserDeletingRow(sender As Object, e As DataGridViewRowCancelEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)

            If grd.Name = grdTrackStatistics.Name Then

            End If

            If e.Cancel Then Exit Sub

        Catch Ex As Exception
            FatalError(New ErrorMessage(Ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewUserDeletedRow(sender As Object, e As DataGridViewRowEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)

            If grd.Name = grdTrackStatistics.Name Then

            End If
        Catch Ex As Exception
            FatalError(New ErrorMessage(Ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewCellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)

            If grd.Name = grdTrackStatistics.Name Then
                Dim colName As String = grd.Columns(e.ColumnIndex).Name

            End If

        Catch Ex As Exception
            FatalError(New ErrorMessage(Ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewCellEndEdit(sender As Object, e As DataGridViewCellEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)

            ' Clears the error mark on the edited cell when editing ends, so a message left during
            ' validation does not stay on a value the user has since corrected.
            grd.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = String.Empty

            If grd.Name = grdTrackStatistics.Name Then
                Dim colName As String = grd.Columns(e.ColumnIndex).Name

            End If

            If grd.Name = grdTrackStatistics.Name Then
                Dim sColName As String = grd.Columns(e.ColumnIndex).Name

            End If

        Catch Ex As Exception
            FatalError(New ErrorMessage(Ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewCellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)

            ' Header cells arrive with a row or column index of -1, and painting can happen while
            ' the grid is being rebound. Both indexes are therefore checked against the current
            ' row and column counts before any column is looked up.
            If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub

            If e.RowIndex > grd.Rows.Count - 1 Then Exit Sub
            If e.ColumnIndex > grd.Columns.Count - 1 Then Exit Sub

            If grd.Name = grdTrackStatistics.Name Then
                Dim colName As String = grd.Columns(e.ColumnIndex).Name

            End If

        Catch Ex As Exception
            FatalError(New ErrorMessage(Ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewCellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs)
        Try
            Dim grd As DataGridViewPlus = CType(sender, DataGridViewPlus)

            If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub

            If e.RowIndex > grd.Rows.Count - 1 Then Exit Sub
            If e.ColumnIndex > grd.Columns.Count - 1 Then Exit Sub

            ' Clicks on a read-only grid, column or cell are ignored. Because this uses plain Or,
            ' every part of the test is evaluated; that is harmless here because both indexes were
            ' range-checked just above.
            If grd.ReadOnly = True Or grd.Columns(e.ColumnIndex).ReadOnly = True Or grd.Rows(e.RowIndex).Cells(e.ColumnIndex).ReadOnly = True Then Exit Sub

            If grd.Name = grdTrackStatistics.Name Then
                Dim colName As String = grd.Columns(e.ColumnIndex).Name
            End If

        Catch Ex As Exception
            FatalError(New ErrorMessage(Ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Attaches the validation, row, edit, paint and click handlers to the given grid. Form_Load
    ''' calls it once, after the first fill. Calling it again on the same grid would attach every
    ''' handler a second time, and each event would then run twice.
    ''' </summary>
    Private Sub AddHandlersDataGridView(ByVal grd As DataGridViewPlus)
        Try
            AddHandler grd.CellValidating, AddressOf DataGridViewCellValidating
            AddHandler grd.CellValidated, AddressOf DataGridViewCellValidated

            AddHandler grd.RowValidating, AddressOf DataGridViewRowValidating

            AddHandler grd.UserAddedRow, AddressOf DataGridViewUserAddedRow
            AddHandler grd.UserDeletingRow, AddressOf DataGridViewUserDeletingRow
            AddHandler grd.UserDeletedRow, AddressOf DataGridViewUserDeletedRow

            AddHandler grd.CellBeginEdit, AddressOf DataGridViewCellBeginEdit
            AddHandler grd.CellEndEdit, AddressOf DataGridViewCellEndEdit

            AddHandler grd.CellPainting, AddressOf DataGridViewCellPainting
            AddHandler grd.CellMouseClick, AddressOf DataGridViewCellMouseClick
        Catch Ex As Exception
            FatalError(New ErrorMessage(Ex))
            End
        End Try
    End Sub
#End Region

#Region "Refresh Data"
    ''' <summary>
    ''' Rebuilds the whole statistics table from mTrks. In order, it takes the guard, saves the
    ''' bound layout and scroll position, unbinds the grid, clears Dataset11, and computes per-track
    ''' text values. It then writes those values into the table of the chosen view, binds that table
    ''' with its sort, sets headers and widths, saves the factory layout, reapplies the user layout
    ''' and restores scrolling. The Finally block always releases the guard and the wait cursor.
    ''' </summary>
    Friend Sub RefreshData()
        ' The guard test sits outside Try, so a rejected nested call leaves the running call's
        ' flag and cursor alone. Once inside Try, the Finally block clears the flag on every way
        ' out, including the early Exit Sub lines.
        If mRefreshActive = True Then Exit Sub
        Try
            ' A hidden form is not rebuilt. The focus, option and refresh handlers call this
            ' method again later.
            If Not Visible Then Exit Sub
            mRefreshActive = True

            Cursor = Cursors.WaitCursor
            ' Scroll positions are read before the grid is unbound, because rebinding resets them.
            ' The grid reports -1 when no row or column is displayed.
            Dim iCurrentRowIndex As Integer = grdTrackStatistics.FirstDisplayedScrollingRowIndex
            Dim iCurrentColumnIndex As Integer = grdTrackStatistics.FirstDisplayedScrollingColumnIndex

            ' Saving here, under the key of the view that is still bound, is what lets a switch
            ' between views keep each view's columns as the user left them.
            If Not IsNothing(grdTrackStatistics.DataSource) Then
                If grdTrackStatistics.DataSource Is TrackStatisticsBindingSourceVertical Then grdTrackStatistics.SaveLayout(cVertical)
                If grdTrackStatistics.DataSource Is TrackStatisticsBindingSourceHorizontal Then grdTrackStatistics.SaveLayout(cHorizontal)
            End If
            ' Unbinding before Dataset11.Clear stops the grid from reacting to each row change
            ' while the tables are cleared and refilled.
            grdTrackStatistics.DataSource = Nothing

            ' With no tracks, the grid stays unbound and empty, and the Finally block still resets
            ' the guard and cursor.
            If mTrks Is Nothing Then Exit Sub
            If mTrks.Length <= 0 Then Exit Sub

            ' Clear empties both tables, so the table not in use holds no stale rows. Constraints
            ' stay off, and BeginLoadData suspends notifications while rows are added; both are
            ' restored in the bind step after the loop.
            Dataset11.Clear()
            Dataset11.EnforceConstraints = False
            ' Only the table of the checked view enters load mode, which matches the single
            ' EndLoadData call after the loop.
            If optVertical.Checked Then
                Dataset11.TrackStatisticsVertical.BeginLoadData()
            ElseIf optHorizontal.Checked Then
                Dataset11.TrackStatisticsHorizontal.BeginLoadData()
            End If

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            '' COMPUTE DATA 
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            For i As Integer = 0 To mTrks.Length - 1

                ''ALL DATA
                Dim sTrkName As String = ""
                ' Every statistic is held as display text, declared inside the loop so each track
                ' starts from empty strings. A value that TrkComputeData cannot supply stays
                ' empty. It shows as a blank cell in the vertical view and as a null column in the
                ' horizontal one.
                Dim sTrkDescription As String = ""
                Dim sTrkComment As String = ""
                Dim sTrkActivity As String = ""
                Dim sTrkParts As String = ""
                Dim sTrkPoints As String = ""
                Dim sDisTotal As String = ""
                Dim sDisFlat As String = ""
                Dim sDisUphill As String = ""
                Dim sDisDownhill As String = ""
                Dim sTimTotal As String = ""
                Dim sTimStop As String = ""
                Dim sTimMotion As String = ""
                Dim sTimFlat As String = ""
                Dim sTimUphill As String = ""
                Dim sTimDownhill As String = ""
                Dim sAltStart As String = ""
                Dim sAltStop As String = ""
                Dim sAltMin As String = ""
                Dim sAltMax As String = ""
                Dim sAltTotUphill As String = ""
                Dim sAltTotDownhill As String = ""
                Dim sHouStartTravel As String = ""
                Dim sHouStopTravel As String = ""
                Dim sSpeMin As String = ""
                Dim sSpeMax As String = ""
                Dim sSpeAverage As String = ""
                Dim sSpeAverageMotion As String = ""
                Dim sSpeAverageFlat As String = ""
                Dim sSpeAverageUphill As String = ""
                Dim sSpeAverageDownhill As String = ""
                Dim sRatUphill As String = ""
                Dim sRatDownhill As String = ""
                Dim sSloPAverageUphill As String = ""
                Dim sSloPAverageDownhill As String = ""
                Dim sSloGAverageUphill As String = ""
                Dim sSloGAverageDownhill As String = ""
                Dim sExtATempMin As String = ""
                Dim sExtATempMax As String = ""
                Dim sExtWTempMin As String = ""
                Dim sExtWTempMax As String = ""
                Dim sExtDepthStart As String = ""
                Dim sExtDepthStop As String = ""
                Dim sExtDepthMin As String = ""
                Dim sExtDepthMax As String = ""
                Dim sExtHRMin As String = ""
                Dim sExtHRMax As String = ""
                Dim sExtCadMin As String = ""
                Dim sExtCadMax As String = ""
                Dim sExtSpeedMin As String = ""
                Dim sExtSpeedMax As String = ""
                Dim sEstSunExposureMin As String = ""
                Dim sEstSunExposureMax As String = ""
                Dim sEstSunExposureAve As String = ""
                Dim sEstTemperatureMin As String = ""
                Dim sEstTemperatureMax As String = ""
                Dim sEstTemperatureAve As String = ""
                Dim sEstEffortMax As String = ""
                Dim sEstEffortAve As String = ""
                Dim sEstKcal As String = ""
                Dim sEstWeiLostKg As String = ""
                Dim sEstWaterConsumptionMin As String = ""
                Dim sEstWaterConsumptionMax As String = ""

                ' A Nothing entry still produces rows. The nested checks below are skipped and
                ' every value is written empty, so TrkId numbering stays in step with mTrks.
                Dim trk As XsdGpx.trkType = mTrks(i)

                'empty
                If Not IsNothing(trk) Then

                    'header
                    sTrkName = trk.name
                    sTrkDescription = trk.desc
                    sTrkComment = trk.cmt
                    ' Activity starts from the statistics preference and is replaced by the
                    ' track's own activity whenever the track sets one.
                    sTrkActivity = App.gPreferences.statistic.activity
                    If Not IsNothing(trk.extensions.trkoptions.activity) Then
                        sTrkActivity = trk.extensions.trkoptions.activity
                    End If

                    'empty
                    If Not IsNothing(trk.trksegCollection) AndAlso trk.trksegCollection.Count <> 0 Then

                        'empty
                        If Not IsNothing(trk.trksegCollection(0).trkptCollection) Then

                            'get data
                            Dim lTrk As FunctionsGpx.TrkComputeDataType = FunctionsGpx.TrkComputeData(trk, False, False)
                            ' Computation requires at least one segment whose first point
                            ' collection exists. TrkComputeData is called here with both flags
                            ' False, unlike in the export command. No numeric figure is filled in
                            ' unless the result reports a positive point count.
                            If lTrk.lPoints <> 0 AndAlso lTrk.lPoints > 0 Then

                                ' Trk
                                sTrkParts = lTrk.lSegments.Length.ToString
                                ' The segment count comes from lSegments in the computed result,
                                ' not from trksegCollection.
                                sTrkPoints = lTrk.lPoints.ToString

                                'distanze
                                If Not lTrk.lDisTotal = Double.MinValue Then sDisTotal = Math.Round(lTrk.lDisTotal / gDistanceScale, gPreferences.distance.decimal).ToString
                                ' Every numeric field of the computed result uses Double.MinValue
                                ' to mean not available, and each line converts only fields that
                                ' hold a real value. Distances are divided by gDistanceScale and
                                ' rounded to the user's distance decimals; with a scale of 1000
                                ' and 2 decimals, 12346 becomes 12.35.
                                If Not lTrk.lDisFlat = Double.MinValue Then sDisFlat = Math.Round(lTrk.lDisFlat / gDistanceScale, gPreferences.distance.decimal).ToString
                                If Not lTrk.lDisUphill = Double.MinValue Then sDisUphill = Math.Round(lTrk.lDisUphill / gDistanceScale, gPreferences.distance.decimal).ToString
                                If Not lTrk.lDisDownhill = Double.MinValue Then sDisDownhill = Math.Round(lTrk.lDisDownhill / gDistanceScale, gPreferences.distance.decimal).ToString

                                'tempi
                                If Not lTrk.lTimTotal = Double.MinValue Then
                                    ' Durations in seconds are divided by 3600 and passed to
                                    ' DegToDms as if they were degrees, so its Degree, Minutes and
                                    ' Seconds parts read as hours, minutes and seconds: 5025 s is
                                    ' 1.3958 h, which gives 1:23:45. Hours are not zero-padded and
                                    ' may exceed 24, while minutes and seconds always get two
                                    ' digits. The horizontal view parses this text back into a
                                    ' TimeSpan.
                                    Dim dms As Cartography.FunctionsCoord.CoordDMS = Cartography.Functions.DegToDms(lTrk.lTimTotal / 3600, 0)
                                    sTimTotal = dms.Degree.ToString & ":" & Format(dms.Minutes, "00") & ":" & Format(dms.Seconds, "00")
                                End If

                                If Not lTrk.lTimStop = Double.MinValue Then
                                    Dim dms As Cartography.FunctionsCoord.CoordDMS = Cartography.Functions.DegToDms(lTrk.lTimStop / 3600, 0)
                                    sTimStop = dms.Degree.ToString & ":" & Format(dms.Minutes, "00") & ":" & Format(dms.Seconds, "00")
                                End If

                                If Not lTrk.lTimMotion = Double.MinValue Then
                                    Dim dms As Cartography.FunctionsCoord.CoordDMS = Cartography.Functions.DegToDms(lTrk.lTimMotion / 3600, 0)
                                    sTimMotion = dms.Degree.ToString & ":" & Format(dms.Minutes, "00") & ":" & Format(dms.Seconds, "00")
                                End If

                                If Not lTrk.lTimFlat = Double.MinValue Then
                                    Dim dms As Cartography.FunctionsCoord.CoordDMS = Cartography.Functions.DegToDms(CLng(lTrk.lTimFlat) / 3600, 0)
                                    sTimFlat = dms.Degree.ToString & ":" & Format(dms.Minutes, "00") & ":" & Format(dms.Seconds, "00")
                                End If

                                If Not lTrk.lTimUphill = Double.MinValue Then
                                    Dim dms As Cartography.FunctionsCoord.CoordDMS = Cartography.Functions.DegToDms(CInt(lTrk.lTimUphill) / 3600, 0)
                                    sTimUphill = dms.Degree.ToString & ":" & Format(dms.Minutes, "00") & ":" & Format(dms.Seconds, "00")
                                End If

                                If Not lTrk.lTimDownhill = Double.MinValue Then
                                    Dim dms As Cartography.FunctionsCoord.CoordDMS = Cartography.Functions.DegToDms(CInt(lTrk.lTimDownhill) / 3600, 0)
                                    sTimDownhill = dms.Degree.ToString & ":" & Format(dms.Minutes, "00") & ":" & Format(dms.Seconds, "00")
                                End If

                                'altezze
                                If Not lTrk.lAltStart = Double.MinValue Then sAltStart = Math.Round(lTrk.lAltStart / gElevationScale, gPreferences.elevation.decimal).ToString
                                ' Altitudes use the elevation scale and the elevation decimals.
                                ' The total climb and total descent go through the same
                                ' conversion, so all six altitude figures share one unit and one
                                ' label.
                                If Not lTrk.lAltStop = Double.MinValue Then sAltStop = Math.Round(lTrk.lAltStop / gElevationScale, gPreferences.elevation.decimal).ToString
                                If Not lTrk.lAltMin = Double.MinValue Then sAltMin = Math.Round(lTrk.lAltMin / gElevationScale, gPreferences.elevation.decimal).ToString
                                If Not lTrk.lAltMax = Double.MinValue Then sAltMax = Math.Round(lTrk.lAltMax / gElevationScale, gPreferences.elevation.decimal).ToString
                                If Not lTrk.lAltTotUphill = Double.MinValue Then sAltTotUphill = Math.Round(lTrk.lAltTotUphill / gElevationScale, gPreferences.elevation.decimal).ToString
                                If Not lTrk.lAltTotDownhill = Double.MinValue Then sAltTotDownhill = Math.Round(lTrk.lAltTotDownhill / gElevationScale, gPreferences.elevation.decimal).ToString

                                'orari
                                If Not lTrk.lHouStartTravel = Nothing Then sHouStartTravel = Format(lTrk.lHouStartTravel.ToLocalTime, "G")
                                ' DateTime fields use Nothing, meaning the type's default value,
                                ' as their not-available marker. Available times are converted to
                                ' local time and written with the culture's general "G" pattern,
                                ' which the horizontal view later parses back with CDate.
                                If Not lTrk.lHouStopTravel = Nothing Then sHouStopTravel = Format(lTrk.lHouStopTravel.ToLocalTime, "G")

                                'velocita   
                                If Not lTrk.lSpeMin = Double.MinValue Then sSpeMin = Math.Round(lTrk.lSpeMin / gSpeedScale, 2).ToString
                                ' Speeds are divided by gSpeedScale and always rounded to 2
                                ' decimals, rather than to a decimals preference like the other
                                ' quantities.
                                If Not lTrk.lSpeMax = Double.MinValue Then sSpeMax = Math.Round(lTrk.lSpeMax / gSpeedScale, 2).ToString
                                If Not lTrk.lSpeAverage = Double.MinValue Then sSpeAverage = Math.Round(lTrk.lSpeAverage / gSpeedScale, 2).ToString
                                If Not lTrk.lSpeAverageMotion = Double.MinValue Then sSpeAverageMotion = Math.Round(lTrk.lSpeAverageMotion / gSpeedScale, 2).ToString
                                If Not lTrk.lSpeAverageFlat = Double.MinValue Then sSpeAverageFlat = Math.Round(lTrk.lSpeAverageFlat / gSpeedScale, 2).ToString
                                If Not lTrk.lSpeAverageUphill = Double.MinValue Then sSpeAverageUphill = Math.Round(lTrk.lSpeAverageUphill / gSpeedScale, 2).ToString
                                If Not lTrk.lSpeAverageDownhill = Double.MinValue Then sSpeAverageDownhill = Math.Round(lTrk.lSpeAverageDownhill / gSpeedScale, 2).ToString

                                'ratei
                                If Not lTrk.lRatUphill = Double.MinValue Then sRatUphill = Math.Round(lTrk.lRatUphill / gRateScale, gPreferences.rate.decimal).ToString
                                ' Rates use their own scale and the user's rate decimals.
                                If Not lTrk.lRatDownhill = Double.MinValue Then sRatDownhill = Math.Round(lTrk.lRatDownhill / gRateScale, gPreferences.rate.decimal).ToString

                                'pendenze percentuali
                                If Not lTrk.lSloPercAverageUphill = Double.MinValue Then sSloPAverageUphill = Math.Round(lTrk.lSloPercAverageUphill, 1).ToString
                                ' The slope averages need no unit conversion. Both the percentage
                                ' and the degree forms are rounded to one decimal.
                                If Not lTrk.lSloPercAverageDownhill = Double.MinValue Then sSloPAverageDownhill = Math.Round(lTrk.lSloPercAverageDownhill, 1).ToString

                                'pendenze gradi
                                If Not lTrk.lSloDegAverageUphill = Double.MinValue Then sSloGAverageUphill = Math.Round(lTrk.lSloDegAverageUphill, 1).ToString
                                If Not lTrk.lSloDegAverageDownhill = Double.MinValue Then sSloGAverageDownhill = Math.Round(lTrk.lSloDegAverageDownhill, 1).ToString

                                'temperature
                                If Not lTrk.lExtATempMin = Double.MinValue Then sExtATempMin = Math.Round(lTrk.lExtATempMin / gTemperatureScale + gTemperatureOffset, gPreferences.temperature.decimal).ToString
                                ' Temperatures are divided by a scale and then shifted by an
                                ' offset, so a unit change can move the zero point as well as the
                                ' step: with a scale of 2 and an offset of 10, a value of 30
                                ' becomes 25. Air and water extremes both use the temperature
                                ' decimals preference.
                                If Not lTrk.lExtATempMax = Double.MinValue Then sExtATempMax = Math.Round(lTrk.lExtATempMax / gTemperatureScale + gTemperatureOffset, gPreferences.temperature.decimal).ToString

                                If Not lTrk.lExtWTempMin = Double.MinValue Then sExtWTempMin = Math.Round(lTrk.lExtWTempMin / gTemperatureScale + gTemperatureOffset, gPreferences.temperature.decimal).ToString
                                If Not lTrk.lExtWTempMax = Double.MinValue Then sExtWTempMax = Math.Round(lTrk.lExtWTempMax / gTemperatureScale + gTemperatureOffset, gPreferences.temperature.decimal).ToString

                                'profondita
                                If Not lTrk.lExtDepthStart = Double.MinValue Then sExtDepthStart = Math.Round(lTrk.lExtDepthStart / gElevationScale, gPreferences.elevation.decimal).ToString
                                ' Depth figures reuse the elevation scale, decimals and unit
                                ' label, so they follow whatever unit is chosen for altitudes.
                                If Not lTrk.lExtDepthStop = Double.MinValue Then sExtDepthStop = Math.Round(lTrk.lExtDepthStop / gElevationScale, gPreferences.elevation.decimal).ToString
                                If Not lTrk.lExtDepthMin = Double.MinValue Then sExtDepthMin = Math.Round(lTrk.lExtDepthMin / gElevationScale, gPreferences.elevation.decimal).ToString
                                If Not lTrk.lExtDepthMax = Double.MinValue Then sExtDepthMax = Math.Round(lTrk.lExtDepthMax / gElevationScale, gPreferences.elevation.decimal).ToString

                                'frequenza cardiaca
                                If Not lTrk.lExtHRMin = Integer.MinValue Then sExtHRMin = lTrk.lExtHRMin.ToString
                                ' Heart rate and cadence are integer fields whose marker is
                                ' Integer.MinValue rather than Double.MinValue. They are shown as
                                ' whole numbers with no scaling.
                                If Not lTrk.lExtHRMax = Integer.MinValue Then sExtHRMax = lTrk.lExtHRMax.ToString
                                If Not lTrk.lExtCadMin = Integer.MinValue Then sExtCadMin = lTrk.lExtCadMin.ToString
                                If Not lTrk.lExtCadMax = Integer.MinValue Then sExtCadMax = lTrk.lExtCadMax.ToString

                                'velocita media
                                If Not lTrk.lExtSpeedMin = Double.MinValue Then sExtSpeedMin = Math.Round(lTrk.lExtSpeedMin * 3600 / gSpeedScale, 2).ToString
                                ' These speeds are multiplied by 3600 before the usual division by
                                ' gSpeedScale, unlike the computed speeds above: a value of 5 with
                                ' a scale of 1000 becomes 18000 / 1000 = 18.
                                If Not lTrk.lExtSpeedMax = Double.MinValue Then sExtSpeedMax = Math.Round(lTrk.lExtSpeedMax * 3600 / gSpeedScale, 2).ToString

                                'stime
                                If Not lTrk.lEstSunExposureMin = Double.MinValue Then sEstSunExposureMin = Math.Round(lTrk.lEstSunExposureMin, 1).ToString
                                ' Most estimates pass through unscaled and rounded to one decimal.
                                ' The estimated temperatures below still get the scale and offset,
                                ' and calories are rounded to whole numbers.
                                If Not lTrk.lEstSunExposureMax = Double.MinValue Then sEstSunExposureMax = Math.Round(lTrk.lEstSunExposureMax, 1).ToString
                                If Not lTrk.lEstSunExposureAve = Double.MinValue Then sEstSunExposureAve = Math.Round(lTrk.lEstSunExposureAve, 1).ToString

                                If Not lTrk.lEstTemperatureMin = Double.MinValue Then sEstTemperatureMin = Math.Round(lTrk.lEstTemperatureMin / gTemperatureScale + gTemperatureOffset, 1).ToString
                                If Not lTrk.lEstTemperatureMax = Double.MinValue Then sEstTemperatureMax = Math.Round(lTrk.lEstTemperatureMax / gTemperatureScale + gTemperatureOffset, 1).ToString
                                If Not lTrk.lEstTemperatureAve = Double.MinValue Then sEstTemperatureAve = Math.Round(lTrk.lEstTemperatureAve / gTemperatureScale + gTemperatureOffset, 1).ToString

                                If Not lTrk.lEstEffortMax = Double.MinValue Then sEstEffortMax = Math.Round(lTrk.lEstEffortMax, 1).ToString
                                If Not lTrk.lEstEffortAve = Double.MinValue Then sEstEffortAve = Math.Round(lTrk.lEstEffortAve, 1).ToString
                                If Not lTrk.lEstKcal = Double.MinValue Then sEstKcal = Math.Round(lTrk.lEstKcal / 1, 0).ToString
                                ' Weight lost is the only estimate converted with the weight scale
                                ' and decimals, matching the weight unit shown in its label.
                                If Not lTrk.lEstWeiLostKg = Double.MinValue Then sEstWeiLostKg = Math.Round(lTrk.lEstWeiLostKg / gWeightScale, gPreferences.weight.decimal).ToString
                                If Not lTrk.lEstWaterConsumptionMin = Double.MinValue Then sEstWaterConsumptionMin = Math.Round(lTrk.lEstWaterConsumptionMin, 1).ToString
                                If Not lTrk.lEstWaterConsumptionMax = Double.MinValue Then sEstWaterConsumptionMax = Math.Round(lTrk.lEstWaterConsumptionMax, 1).ToString

                            End If
                        End If
                    End If
                End If

                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                '' FILL GRID 
                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                If optVertical.Checked Then

                    'vertcal
                    Dim iId As Integer = 0

                    ' Vertical view: one row per statistic, numbered by iId from 1 so the TrkId,
                    ' Id sort reproduces this order. Grouped by measure, each track gets 62 rows
                    ' in fifteen groups: track header, distances, times, altitudes, travel times,
                    ' speeds, rates, the two slope forms, temperatures, depths, heart rates,
                    ' cadences, GPS speeds and estimates.
                    If optMeasure.Checked Then

                        'TrkHea
                        iId += 1
                        ' The arguments are track index, row number, track name, group title,
                        ' label and value. The track name goes only on a track's first row and
                        ' each group title only on its group's first row; the other cells stay
                        ' blank, so the grid reads as a list of headed groups.
                        AddTrackStatisticsVertical(i, iId, sTrkName, My.Resources.Messages.StatHeaTrack, My.Resources.Messages.StatTrkDescription, sTrkDescription)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatTrkComment, sTrkComment)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatTrkActivity, sTrkActivity)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatTrkSegments, sTrkParts)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatTrkPoints, sTrkPoints)
                        'DisHea
                        iId += 1
                        ' Labels carry the current unit abbreviation in brackets, taken from the
                        ' same global settings that scaled the values, so each label matches its
                        ' number.
                        AddTrackStatisticsVertical(i, iId, "", My.Resources.Messages.StatHeaDistances, My.Resources.Messages.StatDisTotal & " (" & gDistanceNick & ")", sDisTotal)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatDisFlat & " (" & gDistanceNick & ")", sDisFlat)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatDisUphill & " (" & gDistanceNick & ")", sDisUphill)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatDisDownhill & " (" & gDistanceNick & ")", sDisDownhill)
                        'TimHea
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", My.Resources.Messages.StatHeaTimes, My.Resources.Messages.StatTimTotal, sTimTotal)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatTimStop, sTimStop)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatTimMotion, sTimMotion)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatTimFlat, sTimFlat)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatTimUphill, sTimUphill)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatTimDownhill, sTimDownhill)
                        'AltHea
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", My.Resources.Messages.StatHeaAltitudes, My.Resources.Messages.StatAltStart & " (" & gElevationNick & ")", sAltStart)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatAltStop & " (" & gElevationNick & ")", sAltStop)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatAltMin & " (" & gElevationNick & ")", sAltMin)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatAltMax & " (" & gElevationNick & ")", sAltMax)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatAltTotUphill & " (" & gElevationNick & ")", sAltTotUphill)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatAltTotDownhill & " (" & gElevationNick & ")", sAltTotDownhill)
                        'HouHea
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", My.Resources.Messages.StatHeaTimesEnRoute, My.Resources.Messages.StatHouStartTravel, sHouStartTravel)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatHouStopTravel, sHouStopTravel)
                        'SpeHea
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", My.Resources.Messages.StatHeaSpeeds, My.Resources.Messages.StatSpeMin & " (" & gSpeedNick & ")", sSpeMin)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatSpeMax & " (" & gSpeedNick & ")", sSpeMax)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatSpeAverage & " (" & gSpeedNick & ")", sSpeAverage)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatSpeAverageMotion & " (" & gSpeedNick & ")", sSpeAverageMotion)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatSpeAverageFlat & " (" & gSpeedNick & ")", sSpeAverageFlat)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatSpeAverageUphill & " (" & gSpeedNick & ")", sSpeAverageUphill)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatSpeAverageDownhill & " (" & gSpeedNick & ")", sSpeAverageDownhill)
                        'RatHea
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", My.Resources.Messages.StatHeaRates, My.Resources.Messages.StatRatUphill & " (" & gRateNick & ")", sRatUphill)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatRatDownhill & " (" & gRateNick & ")", sRatDownhill)
                        'SloHea
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", My.Resources.Messages.StatHeaSlopePercentuals, My.Resources.Messages.StatSloPAverageUphill & " (%)", sSloPAverageUphill)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatSloPAverageDownhill & " (%)", sSloPAverageDownhill)
                        'SloHea
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", My.Resources.Messages.StatHeaSlopeDegrees, My.Resources.Messages.StatSloGAverageUphill & " (°)", sSloGAverageUphill)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatSloGAverageDownhill & " (°)", sSloGAverageDownhill)
                        'AddHeaEst
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", My.Resources.Messages.StatHeaTemperatures, My.Resources.Messages.StatExtATempMin & " (" & gTemperatureNick & ")", sExtATempMin)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatExtATempMax & " (" & gTemperatureNick & ")", sExtATempMax)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatExtWTempMin & " (" & gTemperatureNick & ")", sExtWTempMin)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatExtWTempMax & " (" & gTemperatureNick & ")", sExtWTempMax)
                        'DepHea
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", My.Resources.Messages.StatHeaDepths, My.Resources.Messages.StatExtDepthStart & " (" & gElevationNick & ")", sExtDepthStart)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatExtDepthStop & " (" & gElevationNick & ")", sExtDepthStop)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatExtDepthMin & " (" & gElevationNick & ")", sExtDepthMin)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatExtDepthMax & " (" & gElevationNick & ")", sExtDepthMax)
                        'HrHea
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", My.Resources.Messages.StatHeaHeartRates, My.Resources.Messages.StatExtHRMin & " (bpm)", sExtHRMin)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatExtHRMax & " (bpm)", sExtHRMax)
                        'CadHea
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", My.Resources.Messages.StatHeaCadences, My.Resources.Messages.StatExtCadMin & " (rpm)", sExtCadMin)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatExtCadMax & " (rpm)", sExtCadMax)
                        'HrHea
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", My.Resources.Messages.StatHeaGpsSpeeds, My.Resources.Messages.StatExtSpeedMin & " (" & gSpeedNick & ")", sExtSpeedMin)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatExtSpeedMax & " (" & gSpeedNick & ")", sExtSpeedMax)
                        'EstHea
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", My.Resources.Messages.StatHeaEstimates, My.Resources.Messages.StatEstSunExposureMin, sEstSunExposureMin)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatEstSunExposureMax, sEstSunExposureMax)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatEstSunExposureAve, sEstSunExposureAve)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatEstTemperatureMin & " (" & gTemperatureNick & ")", sEstTemperatureMin)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatEstTemperatureMax & " (" & gTemperatureNick & ")", sEstTemperatureMax)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatEstTemperatureAve & " (" & gTemperatureNick & ")", sEstTemperatureAve)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatEstEffortMax, sEstEffortMax)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatEstEffortAve, sEstEffortAve)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatKcal & " (kcal)", sEstKcal)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatWeiLostKg & " (" & gWeightNick & ")", sEstWeiLostKg)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatEstWaterConsumptionMin & " (l.)", sEstWaterConsumptionMin)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatEstWaterConsumptionMax & " (l.)", sEstWaterConsumptionMax)

                    ElseIf optType.Checked Then

                        'TrkHea
                        iId += 1
                        ' Grouped by kind of value, the same 62 figures per track are arranged
                        ' into eight groups: track header, initial values, final values, totals,
                        ' averages, minima, maxima and estimates. Only the order and the group
                        ' titles change; labels and values are the same strings as in the measure
                        ' grouping.
                        AddTrackStatisticsVertical(i, iId, sTrkName, My.Resources.Messages.StatHeaTrack, My.Resources.Messages.StatTrkDescription, sTrkDescription)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatTrkComment, sTrkComment)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatTrkActivity, sTrkActivity)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatTrkSegments, sTrkParts)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatTrkPoints, sTrkPoints)
                        'StaHea
                        iId += 1
                        ' The initial group collects the start time, start altitude and start
                        ' depth. The final group mirrors it with the stop values.
                        AddTrackStatisticsVertical(i, iId, "", My.Resources.Messages.StatHeaInitialValues, My.Resources.Messages.StatHouStartTravel, sHouStartTravel)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatAltStart & " (" & gElevationNick & ")", sAltStart)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatExtDepthStart & " (" & gElevationNick & ")", sExtDepthStart)
                        'StoHea
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", My.Resources.Messages.StatHeaFinalValues, My.Resources.Messages.StatHouStopTravel, sHouStopTravel)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatAltStop & " (" & gElevationNick & ")", sAltStop)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatExtDepthStop & " (" & gElevationNick & ")", sExtDepthStop)
                        'TotHea
                        iId += 1
                        ' Totals combine the four distances, the six durations and the total climb
                        ' and descent, which makes twelve rows under one title.
                        AddTrackStatisticsVertical(i, iId, "", My.Resources.Messages.StatHeaTotalValues, My.Resources.Messages.StatDisTotal & " (" & gDistanceNick & ")", sDisTotal)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatDisFlat & " (" & gDistanceNick & ")", sDisFlat)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatDisUphill & " (" & gDistanceNick & ")", sDisUphill)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatDisDownhill & " (" & gDistanceNick & ")", sDisDownhill)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatTimTotal, sTimTotal)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatTimStop, sTimStop)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatTimMotion, sTimMotion)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatTimFlat, sTimFlat)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatTimUphill, sTimUphill)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatTimDownhill, sTimDownhill)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatAltTotUphill & " (" & gElevationNick & ")", sAltTotUphill)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatAltTotDownhill & " (" & gElevationNick & ")", sAltTotDownhill)
                        'AveHea
                        iId += 1
                        ' Averages hold the five average speeds, both rates and the four slope
                        ' averages.
                        AddTrackStatisticsVertical(i, iId, "", My.Resources.Messages.StatHeaAverageValues, My.Resources.Messages.StatSpeAverage & " (" & gSpeedNick & ")", sSpeAverage)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatSpeAverageMotion & " (" & gSpeedNick & ")", sSpeAverageMotion)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatSpeAverageFlat & " (" & gSpeedNick & ")", sSpeAverageFlat)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatSpeAverageUphill & " (" & gSpeedNick & ")", sSpeAverageUphill)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatSpeAverageDownhill & " (" & gSpeedNick & ")", sSpeAverageDownhill)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatRatUphill & " (" & gRateNick & ")", sRatUphill)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatRatDownhill & " (" & gRateNick & ")", sRatDownhill)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatSloPAverageUphill & " (%)", sSloPAverageUphill)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatSloPAverageDownhill & " (%)", sSloPAverageDownhill)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatSloGAverageUphill & " (°)", sSloGAverageUphill)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatSloGAverageDownhill & " (°)", sSloGAverageDownhill)
                        'MinHea
                        iId += 1
                        ' Minima and maxima each list eight figures in the same order: altitude,
                        ' speed, air and water temperature, depth, heart rate, cadence and GPS
                        ' speed.
                        AddTrackStatisticsVertical(i, iId, "", My.Resources.Messages.StatHeaMinValues, My.Resources.Messages.StatAltMin & " (" & gElevationNick & ")", sAltMin)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatSpeMin & " (" & gSpeedNick & ")", sSpeMin)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatExtATempMin & " (" & gTemperatureNick & ")", sExtATempMin)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatExtWTempMin & " (" & gTemperatureNick & ")", sExtWTempMin)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatExtDepthMin & " (" & gElevationNick & ")", sExtDepthMin)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatExtHRMin & " (bpm)", sExtHRMin)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatExtCadMin & " (rpm)", sExtCadMin)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatExtSpeedMin & " (" & gSpeedNick & ")", sExtSpeedMin)
                        'MaxHea
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", My.Resources.Messages.StatHeaMaxValues, My.Resources.Messages.StatAltMax & " (" & gElevationNick & ")", sAltMax)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatSpeMax & " (" & gSpeedNick & ")", sSpeMax)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatExtATempMax & " (" & gTemperatureNick & ")", sExtATempMax)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatExtWTempMax & " (" & gTemperatureNick & ")", sExtWTempMax)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatExtDepthMax & " (" & gElevationNick & ")", sExtDepthMax)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatExtHRMax & " (bpm)", sExtHRMax)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatExtCadMax & " (rpm)", sExtCadMax)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatExtSpeedMax & " (" & gSpeedNick & ")", sExtSpeedMax)
                        'EstHea
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", My.Resources.Messages.StatHeaEstimates, My.Resources.Messages.StatEstSunExposureMin, sEstSunExposureMin)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatEstSunExposureMax, sEstSunExposureMax)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatEstSunExposureAve, sEstSunExposureAve)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatEstTemperatureMin & " (" & gTemperatureNick & ")", sEstTemperatureMin)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatEstTemperatureMax & " (" & gTemperatureNick & ")", sEstTemperatureMax)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatEstTemperatureAve & " (" & gTemperatureNick & ")", sEstTemperatureAve)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatEstEffortMax, sEstEffortMax)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatEstEffortAve, sEstEffortAve)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatKcal & " (kcal)", sEstKcal)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatWeiLostKg & " (" & gWeightNick & ")", sEstWeiLostKg)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatEstWaterConsumptionMin & " (l.)", sEstWaterConsumptionMin)
                        iId += 1
                        AddTrackStatisticsVertical(i, iId, "", "", My.Resources.Messages.StatEstWaterConsumptionMax & " (l.)", sEstWaterConsumptionMax)

                    End If

                ElseIf optHorizontal.Checked Then

                    'horizontal
                    Dim row As DataRow = Dataset11.TrackStatisticsHorizontal.NewRow

                    'add row
                    row(cSortStatisticsHorizontal) = i
                    ' Horizontal view: one DataRow per track, keyed by its array index in TrkId.
                    ' Text columns take the strings as they are. Numeric, time and date columns
                    ' are set only when their string is non-empty, so unavailable values stay
                    ' DBNull.
                    row("TrkName") = sTrkName
                    row("TrkDescription") = sTrkDescription
                    row("TrkComment") = sTrkComment
                    row("TrkActivity") = sTrkActivity
                    ' Values are rebuilt from their display text with CInt, CDec and CDate. These
                    ' read the text with the current culture, just as ToString and Format wrote
                    ' it, so both sides agree on separators.
                    If Not sTrkParts = "" Then row("TrkParts") = CInt(sTrkParts)
                    If Not sTrkPoints = "" Then row("TrkPoints") = CInt(sTrkPoints)
                    If Not sDisTotal = "" Then row("DisTotal") = CDec(sDisTotal)
                    If Not sDisFlat = "" Then row("DisFlat") = CDec(sDisFlat)
                    If Not sDisUphill = "" Then row("DisUphill") = CDec(sDisUphill)
                    If Not sDisDownhill = "" Then row("DisDownhill") = CDec(sDisDownhill)
                    'TimeSpan
                    Dim tms() As String = sTimTotal.Split(":"c)
                    ' Durations return from H:MM:SS text to a TimeSpan: "1:23:45" splits into
                    ' three parts, giving 1 hour, 23 minutes and 45 seconds. An empty string
                    ' splits into a single element, so the length test leaves the column null.
                    ' Hour counts above 23 are accepted by this constructor.
                    If tms.Length = 3 Then row("TimTotal") = New TimeSpan(Integer.Parse(tms(0)), Integer.Parse(tms(1)), Integer.Parse(tms(2)))
                    Dim tst() As String = sTimStop.Split(":"c)
                    If tst.Length = 3 Then row("TimStop") = New TimeSpan(Integer.Parse(tst(0)), Integer.Parse(tst(1)), Integer.Parse(tst(2)))
                    Dim tmo() As String = sTimMotion.Split(":"c)
                    If tmo.Length = 3 Then row("TimMotion") = New TimeSpan(Integer.Parse(tmo(0)), Integer.Parse(tmo(1)), Integer.Parse(tmo(2)))
                    Dim tfl() As String = sTimFlat.Split(":"c)
                    If tfl.Length = 3 Then row("TimFlat") = New TimeSpan(Integer.Parse(tfl(0)), Integer.Parse(tfl(1)), Integer.Parse(tfl(2)))
                    Dim tup() As String = sTimUphill.Split(":"c)
                    If tup.Length = 3 Then row("TimUphill") = New TimeSpan(Integer.Parse(tup(0)), Integer.Parse(tup(1)), Integer.Parse(tup(2)))
                    Dim tdo() As String = sTimDownhill.Split(":"c)
                    If tdo.Length = 3 Then row("TimDownhill") = New TimeSpan(Integer.Parse(tdo(0)), Integer.Parse(tdo(1)), Integer.Parse(tdo(2)))
                    ' Integer columns go through CInt, which rounds. With elevation decimals above
                    ' zero, a text such as "123.6" is stored here as 124, while the vertical view
                    ' shows the decimals.
                    If Not sAltStart = "" Then row("AltStart") = CInt(sAltStart)
                    If Not sAltStop = "" Then row("AltStop") = CInt(sAltStop)
                    If Not sAltMin = "" Then row("AltMin") = CInt(sAltMin)
                    If Not sAltMax = "" Then row("AltMax") = CInt(sAltMax)
                    If Not sAltTotUphill = "" Then row("AltTotUphill") = CInt(sAltTotUphill)
                    If Not sAltTotDownhill = "" Then row("AltTotDownhill") = CInt(sAltTotDownhill)
                    ' Start and stop times come back from their "G" text, so the stored DateTime
                    ' is already local time and keeps only the precision that pattern printed.
                    If Not sHouStartTravel = "" Then row("HouStartTravel") = CDate(sHouStartTravel)
                    If Not sHouStopTravel = "" Then row("HouStopTravel") = CDate(sHouStopTravel)
                    If Not sSpeMin = "" Then row("SpeMin") = CDec(sSpeMin)
                    If Not sSpeMax = "" Then row("SpeMax") = CDec(sSpeMax)
                    If Not sSpeAverage = "" Then row("SpeAverage") = CDec(sSpeAverage)
                    If Not sSpeAverageMotion = "" Then row("SpeAverageMotion") = CDec(sSpeAverageMotion)
                    If Not sSpeAverageFlat = "" Then row("SpeAverageFlat") = CDec(sSpeAverageFlat)
                    If Not sSpeAverageUphill = "" Then row("SpeAverageUphill") = CDec(sSpeAverageUphill)
                    If Not sSpeAverageDownhill = "" Then row("SpeAverageDownhill") = CDec(sSpeAverageDownhill)
                    ' Rates are also stored as integers through CInt, so any rate decimals are
                    ' rounded away in this view.
                    If Not sRatUphill = "" Then row("RatUphill") = CInt(sRatUphill)
                    If Not sRatDownhill = "" Then row("RatDownhill") = CInt(sRatDownhill)
                    If Not sSloPAverageUphill = "" Then row("SloPAverageUphill") = CDec(sSloPAverageUphill)
                    If Not sSloPAverageDownhill = "" Then row("SloPAverageDownhill") = CDec(sSloPAverageDownhill)
                    If Not sSloGAverageUphill = "" Then row("SloGAverageUphill") = CDec(sSloGAverageUphill)
                    If Not sSloGAverageDownhill = "" Then row("SloGAverageDownhill") = CDec(sSloGAverageDownhill)
                    If Not sExtATempMin = "" Then row("ExtATempMin") = CDec(sExtATempMin)
                    If Not sExtATempMax = "" Then row("ExtATempMax") = CDec(sExtATempMax)
                    If Not sExtWTempMin = "" Then row("ExtWTempMin") = CDec(sExtWTempMin)
                    If Not sExtWTempMax = "" Then row("ExtWTempMax") = CDec(sExtWTempMax)
                    If Not sExtDepthStart = "" Then row("ExtDepthStart") = CDec(sExtDepthStart)
                    If Not sExtDepthStop = "" Then row("ExtDepthStop") = CDec(sExtDepthStop)
                    If Not sExtDepthMin = "" Then row("ExtDepthMin") = CDec(sExtDepthMin)
                    If Not sExtDepthMax = "" Then row("ExtDepthMax") = CDec(sExtDepthMax)
                    If Not sExtHRMin = "" Then row("ExtHRMin") = CInt(sExtHRMin)
                    If Not sExtHRMax = "" Then row("ExtHRMax") = CInt(sExtHRMax)
                    If Not sExtCadMin = "" Then row("ExtCadMin") = CInt(sExtCadMin)
                    If Not sExtCadMax = "" Then row("ExtCadMax") = CInt(sExtCadMax)
                    If Not sExtSpeedMin = "" Then row("ExtSpeedMin") = CDec(sExtSpeedMin)
                    If Not sExtSpeedMax = "" Then row("ExtSpeedMax") = CDec(sExtSpeedMax)
                    If Not sEstSunExposureMin = "" Then row("EstSunExposureMin") = CDec(sEstSunExposureMin)
                    If Not sEstSunExposureMax = "" Then row("EstSunExposureMax") = CDec(sEstSunExposureMax)
                    If Not sEstSunExposureAve = "" Then row("EstSunExposureAve") = CDec(sEstSunExposureAve)
                    If Not sEstTemperatureMin = "" Then row("EstTemperatureMin") = CDec(sEstTemperatureMin)
                    If Not sEstTemperatureMax = "" Then row("EstTemperatureMax") = CDec(sEstTemperatureMax)
                    If Not sEstTemperatureAve = "" Then row("EstTemperatureAve") = CDec(sEstTemperatureAve)
                    If Not sEstEffortMax = "" Then row("EstEffortMax") = CDec(sEstEffortMax)
                    If Not sEstEffortAve = "" Then row("EstEffortAve") = CDec(sEstEffortAve)
                    If Not sEstKcal = "" Then row("EstKcal") = CDec(sEstKcal)
                    If Not sEstWeiLostKg = "" Then row("EstWeiLostKg") = CDec(sEstWeiLostKg)
                    If Not sEstWaterConsumptionMin = "" Then row("EstWaterConsumptionMin") = CDec(sEstWaterConsumptionMin)
                    If Not sEstWaterConsumptionMax = "" Then row("EstWaterConsumptionMax") = CDec(sEstWaterConsumptionMax)

                    'save
                    Dataset11.TrackStatisticsHorizontal.Rows.Add(row)

                End If
            Next i

            ' After the loop, the table of the chosen view leaves load mode and constraints are
            ' switched back on. AcceptChanges then marks every new row as unchanged, so the grid
            ' starts with no pending edits.
            If optVertical.Checked Then

                'chiude tabella vertical
                Dataset11.TrackStatisticsVertical.EndLoadData()

                'accetta le modifiche di Dataset
                Dataset11.EnforceConstraints = True
                Dataset11.TrackStatisticsVertical.AcceptChanges()

                'bind all data
                TrackStatisticsBindingSourceVertical.Sort = cSortStatisticsVertical
                ' The sort is set on the binding source before it becomes the DataSource, so the
                ' first display already follows TrkId, then Id.
                grdTrackStatistics.DataSource = TrackStatisticsBindingSourceVertical

                'pulisce grid
                grdTrackStatistics.Columns(0).Visible = False
                ' These indexes assume the column order of TrackStatisticsVertical. Columns 0 and
                ' 1 hold the track index and row number, used only for sorting and by the menu
                ' commands, so they are hidden. Columns 2 to 5 are track name, group title, label
                ' and value.
                grdTrackStatistics.Columns(1).Visible = False
                grdTrackStatistics.Columns(2).HeaderText = My.Resources.Messages.StatTrkName
                grdTrackStatistics.Columns(3).HeaderText = My.Resources.Messages.StatType
                grdTrackStatistics.Columns(4).HeaderText = My.Resources.Messages.StatName
                grdTrackStatistics.Columns(5).HeaderText = My.Resources.Messages.StatValue

                'dimensiona
                grdTrackStatistics.Columns(2).Width = 250 'Trk
                grdTrackStatistics.Columns(3).Width = 150 'Hea
                grdTrackStatistics.Columns(4).Width = 150 'Name
                grdTrackStatistics.Columns(5).Width = 150 'Value

                'dimension text
                grdTrackStatistics.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ' Header sorting is switched off because the vertical view depends on the Id
                ' order: sorting by value would separate group titles from their rows.
                For i As Integer = 0 To grdTrackStatistics.ColumnCount - 1
                    grdTrackStatistics.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                Next
                ' Column reordering is turned off as well. The layout built so far is then saved
                ' as the factory layout, and the user's stored layout is loaded over it; the
                ' default-layout menu command returns to that factory state.
                grdTrackStatistics.AllowUserToOrderColumns = False

                'layout factory
                grdTrackStatistics.SaveLayout("FactoryVertical")

                'load layout
                grdTrackStatistics.LoadLayout(cVertical)

            ElseIf optHorizontal.Checked Then

                'chiude tabella horizontal
                Dataset11.TrackStatisticsHorizontal.EndLoadData()

                'accetta le modifiche di Dataset
                Dataset11.EnforceConstraints = True
                Dataset11.TrackStatisticsHorizontal.AcceptChanges()

                'bind all data
                TrackStatisticsBindingSourceHorizontal.Sort = cSortStatisticsHorizontal
                ' Horizontal rows are sorted by TrkId alone, so tracks appear in mTrks order until
                ' the user clicks a header.
                grdTrackStatistics.DataSource = TrackStatisticsBindingSourceHorizontal

                'pulisce grid
                grdTrackStatistics.Columns(0).Visible = False
                ' Headers are set by position, 1 to 63, following the column order of
                ' TrackStatisticsHorizontal. Each header stacks the group title, a dashed rule and
                ' the label with its unit on three lines. Adding or moving a column in the table
                ' means renumbering every line here.
                grdTrackStatistics.Columns(1).HeaderText = My.Resources.Messages.StatHeaTrack & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatTrkName
                grdTrackStatistics.Columns(2).HeaderText = My.Resources.Messages.StatHeaTrack & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatTrkDescription
                grdTrackStatistics.Columns(3).HeaderText = My.Resources.Messages.StatHeaTrack & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatTrkComment
                grdTrackStatistics.Columns(4).HeaderText = My.Resources.Messages.StatHeaTrack & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatTrkActivity
                grdTrackStatistics.Columns(5).HeaderText = My.Resources.Messages.StatHeaTrack & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatTrkSegments
                grdTrackStatistics.Columns(6).HeaderText = My.Resources.Messages.StatHeaTrack & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatTrkPoints
                grdTrackStatistics.Columns(7).HeaderText = My.Resources.Messages.StatHeaDistances & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatDisTotal & " (" & gDistanceNick & ")"
                grdTrackStatistics.Columns(8).HeaderText = My.Resources.Messages.StatHeaDistances & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatDisFlat & " (" & gDistanceNick & ")"
                grdTrackStatistics.Columns(9).HeaderText = My.Resources.Messages.StatHeaDistances & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatDisUphill & " (" & gDistanceNick & ")"
                grdTrackStatistics.Columns(10).HeaderText = My.Resources.Messages.StatHeaDistances & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatDisDownhill & " (" & gDistanceNick & ")"
                grdTrackStatistics.Columns(11).HeaderText = My.Resources.Messages.StatHeaTimes & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatTimTotal
                grdTrackStatistics.Columns(12).HeaderText = My.Resources.Messages.StatHeaTimes & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatTimStop
                grdTrackStatistics.Columns(13).HeaderText = My.Resources.Messages.StatHeaTimes & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatTimMotion
                grdTrackStatistics.Columns(14).HeaderText = My.Resources.Messages.StatHeaTimes & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatTimFlat
                grdTrackStatistics.Columns(15).HeaderText = My.Resources.Messages.StatHeaTimes & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatTimUphill
                grdTrackStatistics.Columns(16).HeaderText = My.Resources.Messages.StatHeaTimes & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatTimDownhill
                grdTrackStatistics.Columns(17).HeaderText = My.Resources.Messages.StatHeaAltitudes & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatAltStart & " (" & gElevationNick & ")"
                grdTrackStatistics.Columns(18).HeaderText = My.Resources.Messages.StatHeaAltitudes & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatAltStop & " (" & gElevationNick & ")"
                grdTrackStatistics.Columns(19).HeaderText = My.Resources.Messages.StatHeaAltitudes & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatAltMin & " (" & gElevationNick & ")"
                grdTrackStatistics.Columns(20).HeaderText = My.Resources.Messages.StatHeaAltitudes & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatAltMax & " (" & gElevationNick & ")"
                grdTrackStatistics.Columns(21).HeaderText = My.Resources.Messages.StatHeaAltitudes & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatAltTotUphill & " (" & gElevationNick & ")"
                grdTrackStatistics.Columns(22).HeaderText = My.Resources.Messages.StatHeaAltitudes & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatAltTotDownhill & " (" & gElevationNick & ")"
                grdTrackStatistics.Columns(23).HeaderText = My.Resources.Messages.StatHeaTimesEnRoute & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatHouStartTravel
                grdTrackStatistics.Columns(24).HeaderText = My.Resources.Messages.StatHeaTimesEnRoute & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatHouStopTravel
                grdTrackStatistics.Columns(25).HeaderText = My.Resources.Messages.StatHeaSpeeds & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatSpeMin & " (" & gSpeedNick & ")"
                grdTrackStatistics.Columns(26).HeaderText = My.Resources.Messages.StatHeaSpeeds & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatSpeMax & " (" & gSpeedNick & ")"
                grdTrackStatistics.Columns(27).HeaderText = My.Resources.Messages.StatHeaSpeeds & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatSpeAverage & " (" & gSpeedNick & ")"
                grdTrackStatistics.Columns(28).HeaderText = My.Resources.Messages.StatHeaSpeeds & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatSpeAverageMotion & " (" & gSpeedNick & ")"
                grdTrackStatistics.Columns(29).HeaderText = My.Resources.Messages.StatHeaSpeeds & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatSpeAverageFlat & " (" & gSpeedNick & ")"
                grdTrackStatistics.Columns(30).HeaderText = My.Resources.Messages.StatHeaSpeeds & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatSpeAverageUphill & " (" & gSpeedNick & ")"
                grdTrackStatistics.Columns(31).HeaderText = My.Resources.Messages.StatHeaSpeeds & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatSpeAverageDownhill & " (" & gSpeedNick & ")"
                grdTrackStatistics.Columns(32).HeaderText = My.Resources.Messages.StatHeaRates & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatRatUphill & " (" & gRateNick & ")"
                grdTrackStatistics.Columns(33).HeaderText = My.Resources.Messages.StatHeaRates & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatRatDownhill & " (" & gRateNick & ")"
                grdTrackStatistics.Columns(34).HeaderText = My.Resources.Messages.StatHeaSlopePercentuals & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatSloPAverageUphill & " (%)"
                grdTrackStatistics.Columns(35).HeaderText = My.Resources.Messages.StatHeaSlopePercentuals & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatSloPAverageDownhill & " (%)"
                grdTrackStatistics.Columns(36).HeaderText = My.Resources.Messages.StatHeaSlopeDegrees & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatSloGAverageUphill & " (°)"
                grdTrackStatistics.Columns(37).HeaderText = My.Resources.Messages.StatHeaSlopeDegrees & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatSloGAverageDownhill & " (°)"
                grdTrackStatistics.Columns(38).HeaderText = My.Resources.Messages.StatHeaTemperatures & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatExtATempMin & " (" & gTemperatureNick & ")"
                grdTrackStatistics.Columns(39).HeaderText = My.Resources.Messages.StatHeaTemperatures & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatExtATempMax & " (" & gTemperatureNick & ")"
                grdTrackStatistics.Columns(40).HeaderText = My.Resources.Messages.StatHeaTemperatures & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatExtWTempMin & " (" & gTemperatureNick & ")"
                grdTrackStatistics.Columns(41).HeaderText = My.Resources.Messages.StatHeaTemperatures & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatExtWTempMax & " (" & gTemperatureNick & ")"
                grdTrackStatistics.Columns(42).HeaderText = My.Resources.Messages.StatHeaDepths & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatExtDepthStart & " (" & gElevationNick & ")"
                grdTrackStatistics.Columns(43).HeaderText = My.Resources.Messages.StatHeaDepths & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatExtDepthStop & " (" & gElevationNick & ")"
                grdTrackStatistics.Columns(44).HeaderText = My.Resources.Messages.StatHeaDepths & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatExtDepthMin & " (" & gElevationNick & ")"
                grdTrackStatistics.Columns(45).HeaderText = My.Resources.Messages.StatHeaDepths & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatExtDepthMax & " (" & gElevationNick & ")"
                grdTrackStatistics.Columns(46).HeaderText = My.Resources.Messages.StatHeaHeartRates & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatExtHRMin & " (bpm)"
                grdTrackStatistics.Columns(47).HeaderText = My.Resources.Messages.StatHeaHeartRates & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatExtHRMax & " (bpm)"
                grdTrackStatistics.Columns(48).HeaderText = My.Resources.Messages.StatHeaCadences & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatExtCadMin & " (rpm)"
                grdTrackStatistics.Columns(49).HeaderText = My.Resources.Messages.StatHeaCadences & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatExtCadMax & " (rpm)"
                grdTrackStatistics.Columns(50).HeaderText = My.Resources.Messages.StatHeaGpsSpeeds & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatExtSpeedMin & " (" & gSpeedNick & ")"
                grdTrackStatistics.Columns(51).HeaderText = My.Resources.Messages.StatHeaGpsSpeeds & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatExtSpeedMax & " (" & gSpeedNick & ")"
                grdTrackStatistics.Columns(52).HeaderText = My.Resources.Messages.StatHeaEstimates & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatEstSunExposureMin
                grdTrackStatistics.Columns(53).HeaderText = My.Resources.Messages.StatHeaEstimates & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatEstSunExposureMax
                grdTrackStatistics.Columns(54).HeaderText = My.Resources.Messages.StatHeaEstimates & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatEstSunExposureAve
                grdTrackStatistics.Columns(55).HeaderText = My.Resources.Messages.StatHeaEstimates & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatEstTemperatureMin & " (" & gTemperatureNick & ")"
                grdTrackStatistics.Columns(56).HeaderText = My.Resources.Messages.StatHeaEstimates & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatEstTemperatureMax & " (" & gTemperatureNick & ")"
                grdTrackStatistics.Columns(57).HeaderText = My.Resources.Messages.StatHeaEstimates & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatEstTemperatureAve & " (" & gTemperatureNick & ")"
                grdTrackStatistics.Columns(58).HeaderText = My.Resources.Messages.StatHeaEstimates & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatEstEffortMax
                grdTrackStatistics.Columns(59).HeaderText = My.Resources.Messages.StatHeaEstimates & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatEstEffortAve
                grdTrackStatistics.Columns(60).HeaderText = My.Resources.Messages.StatHeaEstimates & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatKcal & " (kcal)"
                grdTrackStatistics.Columns(61).HeaderText = My.Resources.Messages.StatHeaEstimates & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatWeiLostKg & " (" & gWeightNick & ")"
                grdTrackStatistics.Columns(62).HeaderText = My.Resources.Messages.StatHeaEstimates & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatEstWaterConsumptionMin & " (l.)"
                grdTrackStatistics.Columns(63).HeaderText = My.Resources.Messages.StatHeaEstimates & vbCrLf & "-----" & vbCrLf & My.Resources.Messages.StatEstWaterConsumptionMax & " (l.)"


                ' The three-line headers are aligned top-centre, and every column then gets the
                ' same width of 100 before any saved layout is applied.
                For i As Integer = 0 To grdTrackStatistics.ColumnCount - 1
                    grdTrackStatistics.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
                Next

                'dimension
                For i As Integer = 0 To grdTrackStatistics.ColumnCount - 1
                    grdTrackStatistics.Columns(i).Width = 100
                Next

                'dimension text
                For i As Integer = 4 To grdTrackStatistics.ColumnCount - 1
                    ' Right alignment starts at index 4, so the name, description and comment
                    ' columns stay left-aligned.
                    grdTrackStatistics.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Next

                ' Columns 23 and 24 hold the start and stop times and display them with the same
                ' general "G" pattern used for the vertical text.
                grdTrackStatistics.Columns(23).DefaultCellStyle.Format = "G"
                grdTrackStatistics.Columns(24).DefaultCellStyle.Format = "G"

                ' Unlike the vertical view, every column here sorts on a header click and can be
                ' dragged, because each row stands on its own.
                For i As Integer = 0 To grdTrackStatistics.ColumnCount - 1
                    grdTrackStatistics.Columns(i).SortMode = DataGridViewColumnSortMode.Automatic
                Next
                grdTrackStatistics.AllowUserToOrderColumns = True

                'layout factory
                grdTrackStatistics.SaveLayout("FactoryHorizontal")

                'load layout
                grdTrackStatistics.LoadLayout(cHorizontal)

            End If

            ' Restoring the old position can fail when the new view has fewer rows or columns than
            ' the old one, for instance after switching views. Any such error is ignored, and the
            ' grid keeps its default scroll position.
            Try
                If Not iCurrentRowIndex = -1 Then grdTrackStatistics.FirstDisplayedScrollingRowIndex = iCurrentRowIndex
                If Not iCurrentColumnIndex = -1 Then grdTrackStatistics.FirstDisplayedScrollingColumnIndex = iCurrentColumnIndex
            Catch ex As Exception

            End Try

            ' DoEvents lets the grid repaint before the guard is released. Events processed here
            ' that call RefreshData return at once, and Form_Closing refuses a close request.
            Application.DoEvents()

        Catch ObjEx As ObjectDisposedException
            ' if I Try Refresh too much
        Catch Ex As Exception
            FatalError(New ErrorMessage(Ex))
            End
        Finally
            mRefreshActive = False
            Cursor = Cursors.Default
        End Try
    End Sub

#Region "Functions"
    ''' <summary>
    ''' Appends one row to TrackStatisticsVertical. All six arguments are stored as given, with the
    ''' value kept as text, so the vertical view shows numbers exactly as RefreshData formatted them
    ''' and never parses them back. The track index goes into the column named by
    ''' cSortStatisticsHorizontal.
    ''' </summary>
    Private Sub AddTrackStatisticsVertical(ByVal trkId As Integer, ByVal id As Integer, ByVal trkName As String, ByVal type As String, ByVal name As String, ByVal value As String)
        Try
            Dim row As DataRow = Dataset11.TrackStatisticsVertical.NewRow

            row(cSortStatisticsHorizontal) = trkId
            row("Id") = id
            row("TrkName") = trkName
            row("Type") = type
            row("Name") = name
            row("Value") = value

            ' Rows are added while the table is in load mode, so the change notifications wait for
            ' the EndLoadData call in RefreshData.
            Dataset11.TrackStatisticsVertical.Rows.Add(row)
        Catch Ex As Exception
            FatalError(New ErrorMessage(Ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Returns the orthodromic distance on gGpxDatum between the point at iSeg, iPnt and the point
    ''' before it in track order. At a segment boundary, the predecessor is the last point of the
    ''' previous segment. The very first point of the track has no predecessor and returns 0.
    ''' Coordinates go from degrees to radians with a height of 0, so only horizontal distance
    ''' counts.
    ''' </summary>
    Private Function CalcDist(ByVal trk As XsdGpx.trkType, ByVal iSeg As Integer, ByVal iPnt As Integer) As Double
        Try
            Dim iSegOld As Integer = iSeg
            Dim iPntOld As Integer = iPnt

            Dim GeoCNew As FunctionsCoord.GeoCoordRad = Nothing
            Dim GeoCOld As FunctionsCoord.GeoCoordRad = Nothing

            If iSeg = 0 And iPnt = 0 Then
                CalcDist = 0
                Exit Function
            End If

            ' For iSeg 2, iPnt 0, the previous point is the one at index Count - 1 of segment 1;
            ' for iSeg 2, iPnt 5, it is index 4 of segment 2.
            If iPnt = 0 Then
                iSegOld -= 1
                iPntOld = trk.trksegCollection(iSegOld).trkptCollection.Count - 1
            Else
                iPntOld -= 1
            End If

            GeoCNew = New FunctionsCoord.GeoCoordRad(Cartography.Functions.DegToRad(trk.trksegCollection(iSeg).trkptCollection(iPnt).lon), Cartography.Functions.DegToRad(trk.trksegCollection(iSeg).trkptCollection(iPnt).lat), 0)
            GeoCOld = New FunctionsCoord.GeoCoordRad(Cartography.Functions.DegToRad(trk.trksegCollection(iSegOld).trkptCollection(iPntOld).lon), Cartography.Functions.DegToRad(trk.trksegCollection(iSegOld).trkptCollection(iPntOld).lat), 0)
            CalcDist = Cartography.Functions.OrthodromicDistance(GeoCNew, GeoCOld, gGpxDatum)

        Catch Ex As Exception
            FatalError(New ErrorMessage(Ex))
            End
        End Try
    End Function

    ''' <summary>
    ''' Tells Form_Closing whether a rebuild is running; True means the close is cancelled.
    ''' </summary>
    Private Function WaitDrawing() As Boolean
        Try
            WaitDrawing = mRefreshActive
        Catch Ex As Exception
            FatalError(New ErrorMessage(Ex))
            End
        End Try
    End Function
#End Region

#End Region

#Region "Toolbar Events"
    ''' <summary>
    ''' Reloads the factory layout captured during RefreshData's last build of the bound view. The
    ''' user layout stored under cVertical or cHorizontal is replaced by this one at the next
    ''' refresh or close, because both save whatever the grid shows.
    ''' </summary>
    Private Sub DefaultGridLayoutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DefaultGridLayoutToolStripMenuItem.Click
        Try
            If Not IsNothing(grdTrackStatistics.DataSource) Then
                If grdTrackStatistics.DataSource Is TrackStatisticsBindingSourceVertical Then grdTrackStatistics.LoadLayout("FactoryVertical")
                If grdTrackStatistics.DataSource Is TrackStatisticsBindingSourceHorizontal Then grdTrackStatistics.LoadLayout("FactoryHorizontal")
            End If
        Catch Ex As Exception
            FatalError(New ErrorMessage(Ex))
            End
        End Try
    End Sub

    Private Sub GridPrintToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GridPrintToolStripMenuItem.Click
        Try
            grdTrackStatistics.Print()

        Catch Ex As Exception
            FatalError(New ErrorMessage(Ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Export returns the name of the written file. An empty string ends the command without any
    ''' prompt.
    ''' </summary>
    Private Sub GridExportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GridExportToolStripMenuItem.Click
        Try
            Dim FileName As String = grdTrackStatistics.Export

            If FileName = "" Then Exit Sub

            ' The file opens through shell execution, so the program associated with its extension
            ' handles it. Failure to start is reported as an ordinary message that includes the
            ' file name, not through FatalError.
            If MessageBox.Show(My.Resources.Messages.OpenFile, Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                Using MyProcess As New Process

                    ' Imposta le proprietà
                    MyProcess.StartInfo.FileName = FileName
                    MyProcess.StartInfo.UseShellExecute = True
                    MyProcess.StartInfo.CreateNoWindow = False

                    ' Avvia
                    Try
                        MyProcess.Start()
                    Catch Ex As Exception
                        MessageBox.Show(My.Resources.Messages.ErrorOpeningFile.Replace("{0}", MyProcess.StartInfo.FileName), Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                End Using
            End If

        Catch Ex As Exception
            FatalError(New ErrorMessage(Ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Centres the map windows on the first point of the first segment of the selected track. The
    ''' row's TrkId column exists in both tables and gives the index into mTrks, so the command
    ''' works in either view and from any row of a track in the vertical one.
    ''' </summary>
    Private Sub FindStartOnMapsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FindStartOnMapsToolStripMenuItem.Click
        Try
            Dim iRow As Integer = CType(CType(Me.BindingContext(grdTrackStatistics.DataSource, ""), CurrencyManager).Current, System.Data.DataRowView).Row.Item(cSortStatisticsHorizontal)

            Dim trk As XsdGpx.trkType = mTrks(iRow)

            ' The nested checks skip tracks without segments or points. In that case
            ' App.gGeoCoordFind keeps the location it held before, and the maps are still redrawn
            ' around it.
            If Not IsNothing(trk.trksegCollection) Then
                If trk.trksegCollection.Count > 0 AndAlso Not IsNothing(trk.trksegCollection(0).trkptCollection) Then
                    If trk.trksegCollection(0).trkptCollection.Count > 0 Then
                        ' Longitude is passed first and latitude second, both converted to
                        ' radians, with a height of 0.
                        App.gGeoCoordFind = New Cartography.FunctionsCoord.GeoCoordRad(Cartography.Functions.DegToRad(trk.trksegCollection(0).trkptCollection(0).lon), Cartography.Functions.DegToRad(trk.trksegCollection(0).trkptCollection(0).lat), 0)
                    End If
                End If
            End If
        Catch Ex As Exception
            FatalError(New ErrorMessage(Ex))
            End
        Finally
            ' The Finally block re-enables the MDI menu and redraws the map forms around
            ' App.gGeoCoordFind, whether or not a new point was found.
            frmMdi.SetMenuMdi(True)
            frmMdi.DrawMapForms(True, True, True, True, True, True, True, App.gGeoCoordFind)
        End Try
    End Sub

    ''' <summary>
    ''' Same as the start command, but for the last point of the last segment. Only that segment is
    ''' checked, so a track whose last segment is empty leaves App.gGeoCoordFind unchanged even when
    ''' earlier segments have points.
    ''' </summary>
    Private Sub FindEndOnMapsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FindEndOnMapsToolStripMenuItem.Click
        Try
            Dim iRow As Integer = CType(CType(Me.BindingContext(grdTrackStatistics.DataSource, ""), CurrencyManager).Current, System.Data.DataRowView).Row.Item(cSortStatisticsHorizontal)

            Dim trk As XsdGpx.trkType = mTrks(iRow)

            If Not IsNothing(trk.trksegCollection) Then
                If trk.trksegCollection.Count > 0 AndAlso Not IsNothing(trk.trksegCollection(trk.trksegCollection.Count - 1).trkptCollection) Then
                    If trk.trksegCollection(trk.trksegCollection.Count - 1).trkptCollection.Count > 0 Then
                        ' The indexes of the last segment and of its last point are taken after
                        ' the checks above, so both are at least 0.
                        Dim iSeg As Integer = trk.trksegCollection.Count - 1
                        Dim iPnt As Integer = trk.trksegCollection(iSeg).trkptCollection.Count - 1
                        App.gGeoCoordFind = New Cartography.FunctionsCoord.GeoCoordRad(Cartography.Functions.DegToRad(trk.trksegCollection(iSeg).trkptCollection(iPnt).lon), Cartography.Functions.DegToRad(trk.trksegCollection(iSeg).trkptCollection(iPnt).lat), 0)
                    End If
                End If
            End If
        Catch Ex As Exception
            FatalError(New ErrorMessage(Ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            frmMdi.DrawMapForms(True, True, True, True, True, True, True, App.gGeoCoordFind)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the selected option on the track behind the current row. The grid is not rebuilt, and
    ''' no other track's flag is changed here.
    ''' </summary>
    Private Sub SelectTrackToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SelectTrackToolStripMenuItem.Click
        Try
            Dim iRow As Integer = CType(CType(Me.BindingContext(grdTrackStatistics.DataSource, ""), CurrencyManager).Current, System.Data.DataRowView).Row.Item(cSortStatisticsHorizontal)

            mTrks(iRow).extensions.trkoptions.selected = True

        Catch Ex As Exception
            FatalError(New ErrorMessage(Ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Opens the graphs form for the track behind the current row as a floating window in the MDI
    ''' dock panel, handing it the track through mTrk.
    ''' </summary>
    Private Sub GraphsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GraphsToolStripMenuItem.Click
        Try
            Dim iRow As Integer = CType(CType(Me.BindingContext(grdTrackStatistics.DataSource, ""), CurrencyManager).Current, System.Data.DataRowView).Row.Item(cSortStatisticsHorizontal)

            Dim trk As XsdGpx.trkType = mTrks(iRow)

            Dim frm As New frmAttribTrackGraphs

            frm.mTrk = trk

            VisualizzaForm(frm, frmMdi.DockPanel1, WeifenLuo.WinFormsUI.Docking.DockState.Float, frmMdi, False)

        Catch Ex As Exception
            FatalError(New ErrorMessage(Ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Asks for a CSV file name, then computes the track data again with both TrkComputeData flags
    ''' True and writes it through TrkExportCsv. The dialog starts in the user's documents folder
    ''' and suggests the track name.
    ''' </summary>
    Private Sub ExportDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportDataToolStripMenuItem.Click
        Try
            Dim iRow As Integer = CType(CType(Me.BindingContext(grdTrackStatistics.DataSource, ""), CurrencyManager).Current, System.Data.DataRowView).Row.Item(cSortStatisticsHorizontal)

            Dim trk As XsdGpx.trkType = mTrks(iRow)

            'filedialog
            Dim SaveFileDialog As New SaveFileDialog
            SaveFileDialog.Title = Text
            SaveFileDialog.CheckFileExists = False
            SaveFileDialog.CheckPathExists = True
            SaveFileDialog.OverwritePrompt = True
            SaveFileDialog.ValidateNames = True
            SaveFileDialog.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            SaveFileDialog.FileName = trk.name
            SaveFileDialog.Filter = "CSV file (*.csv)|*.csv|All Files|*.*"

            ' Cancelling the dialog ends the command here; the Finally block still resets the
            ' cursor.
            If SaveFileDialog.ShowDialog <> DialogResult.OK Then Exit Sub

            Cursor = Cursors.WaitCursor

            Dim lTrk As FunctionsGpx.TrkComputeDataType = FunctionsGpx.TrkComputeData(trk, True, True)

            'new export
            Try
                ' A failed write is shown with the exception's message and ends the command
                ' without the open prompt. This local catch keeps export errors from becoming
                ' fatal.
                FunctionsGpx.TrkExportCsv(SaveFileDialog.FileName, trk, lTrk)
            Catch ex As Exception
                MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try

            If MessageBox.Show(My.Resources.Messages.OpenFile, Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                Using MyProcess As New Process

                    ' Imposta le proprietà
                    MyProcess.StartInfo.FileName = SaveFileDialog.FileName
                    MyProcess.StartInfo.UseShellExecute = True
                    MyProcess.StartInfo.CreateNoWindow = False

                    ' Avvia
                    Try
                        MyProcess.Start()
                    Catch Ex As Exception
                        MessageBox.Show(My.Resources.Messages.ErrorOpeningFile.Replace("{0}", MyProcess.StartInfo.FileName), Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                End Using
            End If

        Catch Ex As Exception
            FatalError(New ErrorMessage(Ex))
            End
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub
#End Region

#Region "Panel Top Events"
    ''' <summary>
    ''' When the choice moves, CheckedChanged fires on both radio buttons of the pair: once for the
    ''' one being cleared and once for the one being set. Refreshing only when Checked is true gives
    ''' one rebuild per switch.
    ''' </summary>
    Private Sub optVertical_CheckedChanged(sender As Object, e As EventArgs) Handles optVertical.CheckedChanged
        Try
            If optVertical.Checked Then RefreshData()
            grbOrderBy.Visible = optVertical.Checked
        Catch Ex As Exception
            FatalError(New ErrorMessage(Ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Visibility is tied to optVertical here too, so the order-by group hides when the horizontal
    ''' view is chosen.
    ''' </summary>
    Private Sub optHorizontal_CheckedChanged(sender As Object, e As EventArgs) Handles optHorizontal.CheckedChanged
        Try
            If optHorizontal.Checked Then RefreshData()
            grbOrderBy.Visible = optVertical.Checked
        Catch Ex As Exception
            FatalError(New ErrorMessage(Ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Each order option rebuilds the table when it becomes checked. RefreshData reads the choice
    ''' from the radio buttons, not from mOrderBy.
    ''' </summary>
    Private Sub optMeasure_CheckedChanged(sender As Object, e As EventArgs) Handles optMeasure.CheckedChanged
        Try
            If optMeasure.Checked Then RefreshData()
        Catch Ex As Exception
            FatalError(New ErrorMessage(Ex))
            End
        End Try
    End Sub

    Private Sub optType_CheckedChanged(sender As Object, e As EventArgs) Handles optType.CheckedChanged
        Try
            If optType.Checked Then RefreshData()
        Catch Ex As Exception
            FatalError(New ErrorMessage(Ex))
            End
        End Try
    End Sub
#End Region

#Region "Button Events"
    ''' <summary>
    ''' Rebuilds on demand, subject to the same guard and visibility rules as every other call.
    ''' </summary>
    Private Sub cmdRefresh_Click(sender As Object, e As EventArgs) Handles cmdRefresh.Click
        Try
            RefreshData()
        Catch Ex As Exception
            FatalError(New ErrorMessage(Ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Close goes through Form_Closing, which cancels it while a rebuild is running.
    ''' </summary>
    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Try
            Me.Close()
        Catch Ex As Exception
            FatalError(New ErrorMessage(Ex))
            End
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Returns True only when both strings exist, have the same length and match character by
    ''' character. Each character code is XORed with a rolling mask on both sides before the
    ''' comparison. Because both sides get the same mask, the outcome equals comparing the raw
    ''' characters. After the first mismatch, AndAlso skips the remaining comparisons, but the loop
    ''' still runs to the end.
    ''' </summary>
    Friend Function LicenseKeyMatches(ByVal key As String, ByVal expected As String) As Boolean
        If key Is Nothing OrElse expected Is Nothing Then
            LicenseKeyMatches = False
        ElseIf key.Length <> expected.Length Then
            LicenseKeyMatches = False
        Else
            Dim bMatch As Boolean = True
            ' The mask starts at 7 and then follows (mask * 3 + i) Mod 256, giving 7, 21, 64, 194
            ' and 73 for the first five positions. It always stays within 0 to 255.
            Dim iMask As Integer = 7
            For i As Integer = 0 To key.Length - 1
                bMatch = bMatch AndAlso (AscW(key(i)) Xor iMask) = (AscW(expected(i)) Xor iMask)
                iMask = (iMask * 3 + i) Mod 256
            Next
            LicenseKeyMatches = bMatch
        End If
    End Function

    ''' <summary>
    ''' Starting view read by Form_Load: Vertical shows one row per statistic, and Horizontal shows
    ''' one row per track.
    ''' </summary>
    Enum ViewType
        Vertical
        Horizontal
    End Enum

    ''' <summary>
    ''' Starting row order of the vertical view: MeasureUnit groups rows by measured quantity, and
    ''' Type groups them by kind of value, such as initial, total, minimum or maximum.
    ''' </summary>
    Enum OrderByType
        MeasureUnit
        Type
    End Enum

End Class
