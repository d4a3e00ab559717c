' Shows a bar chart that compares every track in the loaded GPX files, with one bar per track.
' RefreshData walks each file and track in mGpxs and computes its statistics into mTrkData,
' refills both combo boxes and draws. DrawGraph then sorts mTrkData by the chosen X key, scales
' the Y axis from the largest value of the chosen metric, and passes one bar per entry to
' graGraph. Hovering a bar stores that track's file and track positions in mFil and mTrk, and the
' context menu items act on that track. mFlLoad suppresses redraws from control events during
' Load, and mRefreshActive blocks re-entry into RefreshData and also vetoes closing.
Option Strict On
Option Explicit On

Imports Cartography.XsdGpxOkmap
Imports Cartography.XsdGpx
Imports Cartography
Imports Cartography.FunctionsCoord
Imports WeifenLuo.WinFormsUI.Docking
Imports WinForm

Imports System.Math
Imports System.IO
Imports WinForm.BarGraph

Public Class frmAttribTracksPerformance

    ''' <summary>
    ''' Headroom added to the largest Y value before rounding, as a fraction. For example, a maximum
    ''' of 200 becomes 200 + 200 * 0.05 = 210.
    ''' </summary>
    Private Const cMargin As Decimal = 0.05D

    ''' <summary>
    ''' Friend so the caller can assign the file list before the form loads. Load may replace it
    ''' with a list of its own holding only the demo file.
    ''' </summary>
    Friend mGpxs As New AppPub.gpxFiles
    ''' <summary>
    ''' True only while RefreshData is rebuilding mTrkData. RefreshData uses it as a re-entry guard,
    ''' and WaitDrawing passes it to Closing to veto the close.
    ''' </summary>
    Private mRefreshActive As Boolean = False
    ''' <summary>
    ''' Stays True until the Finally in Load. Every control handler that would call DrawGraph checks
    ''' it, so combo and checkbox changes made during Load do not draw. The single draw during Load
    ''' comes from RefreshData itself.
    ''' </summary>
    Private mFlLoad As Boolean = True

    ''' <summary>
    ''' Debounces resizing. Each pnlGraph.Resize restarts this 200 ms timer, so the graph is redrawn
    ''' once, 200 ms after the last resize of a burst.
    ''' </summary>
    Private WithEvents resizeTimer As New Timer() With {.Interval = 200}

    ''' <summary>
    ''' Holds one entry per track. It is filled in file/track order, then re-sorted in place by
    ''' DrawGraph, so entry i always matches bar i of the last drawn graph.
    ''' </summary>
    Private mTrkData As New List(Of TrkDataType)

    ''' <summary>
    ''' Keeps each track's original file index and track index next to its statistics, because
    ''' sorting mTrkData loses the link between list position and source position.
    ''' </summary>
    Friend Class TrkDataType
        Friend iFil As Integer
        Friend iTrk As Integer
        Friend lTrkComputeData As FunctionsGpx.TrkComputeDataType
    End Class
    ''' <summary>
    ''' File and track position of the bar last under the mouse, or -1 when none.
    ''' ContextMenuStrip1_Opening cancels the menu while either is -1, so the menu actions only run
    ''' with valid positions.
    ''' </summary>
    Private mFil As Integer = -1
    Private mTrk As Integer = -1
    ''' <summary>
    ''' mCurrentMouse is in graGraph client coordinates and anchors drag-scrolling. mCurrentCursor
    ''' is the same press in screen coordinates and is used to place the info popup.
    ''' </summary>
    Private mCurrentMouse As Point
    Private mCurrentCursor As Point

    ''' <summary>
    ''' Declared WithEvents so frmAttribObjGraph_Load and frmAttrib_KeyPress are hooked to whichever
    ''' popup instance is currently assigned here.
    ''' </summary>
    Private WithEvents frmAttribObjGraph As frmAttribObjGraph

    Public Sub New()

        ' Questa chiamata è richiesta da Progettazione Windows Form.
        InitializeComponent()
        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().

        FunctionsResolution.ResizeFormResolution(Me, 100)

        ' Applied after the resolution resize so the theme works on the final control sizes.
        FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)

    End Sub

    ''' <summary>
    ''' Restores the saved layout, substitutes demo data when the key check fails, then computes and
    ''' draws once. Any exception is reported and the process ends through End.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            'Aggiorno layout
            FunctionsFrm.LoadLayout(Me, "")

            'se scaduta la versione demo visualizzo i dati demo
            If Not CompareKey(App.gUok34faq, App.jfhfnd78()) Then
                ' When the key check fails, the demo file from the application folder stands in for
                ' the files the caller put in mGpxs (in a list of its own: the caller's list is App.gGpxs).
                Dim lFileName As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "demo.gpx")
                ' The demo file is loaded from the application's base directory. A load failure
                ' falls into the Catch below and ends the program.
                Dim lGpx As gpx = FunctionsXml.LoadGpx(lFileName)
                ' A new gpxFiles object replaces the reference, so the collection the caller
                ' passed in is left untouched.
                mGpxs = New AppPub.gpxFiles
                Dim lFile As New AppPub.gpxFileType
                lFile.fileNameGpx = lFileName
                lFile.flModGpx = False
                lFile.gpxs = lGpx
                mGpxs.gpxFileCollection.Add(lFile)
            End If

            ' This is the only draw during Load. mFlLoad is still True here, so the combo change
            ' events raised inside RefreshData do not draw.
            RefreshData()

        Catch ex As Exception
            ' Every handler in this form follows this pattern: report through App.FatalError, then
            ' End terminates the whole application.
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            ' Runs in the Finally so the flag is cleared once Load completes, and control events
            ' can redraw from then on.
            mFlLoad = False
        End Try

    End Sub

    ''' <summary>
    ''' Repeats the key check from Load so the demo notice appears only after the form is on screen.
    ''' </summary>
    Private Sub frmAttribTrackGraphs_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        Try

            'se scaduta la versione demo visualizzo il messaggio
            If Not CompareKey(App.gUok34faq, App.jfhfnd78()) Then
                MessageBox.Show(My.Resources.Messages.VersioneDemoDatiDimostrativi)
            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Every time the form gains focus or is entered, all track statistics are recomputed from
    ''' mGpxs. This picks up track edits made elsewhere, but it also resets both combo boxes to
    ''' their first entry.
    ''' </summary>
    Private Sub frmAttribTrackGraphs_GotFocus_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus, Me.Enter
        Try

            RefreshData()

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Cancels the close while mRefreshActive is set. Otherwise the layout is saved under the same
    ''' empty key that Load reads.
    ''' </summary>
    Private Sub frmAttribTrackGraphs_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

            'se in refresh dati, annullo chiusura
            If WaitDrawing() Then
                e.Cancel = True
                Exit Sub
            End If

            FunctionsFrm.SaveLayout(Me, "")

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Wheel events on the form and on graGraph both go through AdjustZoom, so the zoom behaves the
    ''' same wherever the pointer is.
    ''' </summary>
    Private Sub Form_MouseWheel(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseWheel
        Try

            AdjustZoom(e.Delta)

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Turns wheel movement into notches (delta / 120) and moves both zoom trackbars by the same
    ''' amount, clamped to each bar's range. For example, delta 240 gives +2, and a bar at 9 with
    ''' maximum 10 goes to 11, which is at or above the maximum, so it is set to 10. CInt rounds
    ''' half to even, so delta 60 gives 0 and delta 180 gives 2.
    ''' </summary>
    Private Sub AdjustZoom(ByVal delta As Integer)
        Try

            Dim lIncrement As Integer = CInt(delta / 120)

            If trkZoomX.Value + lIncrement >= trkZoomX.Maximum Then
                trkZoomX.Value = trkZoomX.Maximum
            Else
                If trkZoomX.Value + lIncrement <= trkZoomX.Minimum Then
                    trkZoomX.Value = trkZoomX.Minimum
                Else
                    trkZoomX.Value += lIncrement
                End If
            End If

            If trkZoomY.Value + lIncrement >= trkZoomY.Maximum Then
                trkZoomY.Value = trkZoomY.Maximum
            Else
                If trkZoomY.Value + lIncrement <= trkZoomY.Minimum Then
                    trkZoomY.Value = trkZoomY.Minimum
                Else
                    trkZoomY.Value += lIncrement
                End If
            End If

            'aggiorno grafico
            If Not mFlLoad Then DrawGraph()

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    Friend Sub RefreshData()
        Try

            ' A hidden form skips the whole computation, and the next GotFocus/Enter or Refresh
            ' click computes it again.
            If Not Visible Then Exit Sub

            ' Guards against re-entry while mTrkData is being rebuilt.
            If mRefreshActive Then Exit Sub

            If IsNothing(mGpxs) Then Exit Sub
            If IsNothing(mGpxs.gpxFileCollection) Then Exit Sub
            ' With no files, this exits before the Clear, so the previous mTrkData and graph stay
            ' on screen.
            If mGpxs.gpxFileCollection.Count = 0 Then Exit Sub

            Cursor = Cursors.WaitCursor
            ' Set after the early exits and cleared in the Finally, so the flag cannot stay True
            ' after a return.
            mRefreshActive = True

            ' The list is rebuilt from scratch, and earlier sorts are lost until DrawGraph sorts
            ' again.
            mTrkData.Clear()

            For ifil As Integer = 0 To mGpxs.gpxFileCollection.Count - 1
                If Not IsNothing(mGpxs.gpxFileCollection(ifil).gpxs) Then
                    With CType(mGpxs.gpxFileCollection(ifil).gpxs, gpxType)
                        If Not IsNothing(.trkCollection) Then
                            For itrk As Integer = 0 To .trkCollection.Count - 1
                                Dim lTrkData As New TrkDataType
                                lTrkData.iFil = ifil
                                lTrkData.iTrk = itrk
                                ' Computes per-track statistics with both flags False for the
                                ' chart. The CSV export recomputes the same track with both flags
                                ' True.
                                lTrkData.lTrkComputeData = FunctionsGpx.TrkComputeData(.trkCollection(itrk), False, False)
                                mTrkData.Add(lTrkData)
                            Next
                        End If
                    End With
                End If
            Next

            'definisco asse x/y
            DefineXAxes()
            DefineYAxes()

            'disegna grafico
            DrawGraph()

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            ' Runs even after a failure, so later refreshes and the close request are not blocked.
            mRefreshActive = False
            Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Fills the sort list. DrawGraph compares the selected item's text with these same resource
    ''' strings, so any entry added here needs a matching Case in DrawGraph's sort.
    ''' </summary>
    Private Sub DefineXAxes()
        Try

            cboXSort.Items.Clear()
            cboXSort.Items.Add(My.Resources.Messages.TrkGraHouStartTravel)
            cboXSort.Items.Add(My.Resources.Messages.TrkGraTrkName)
            cboXSort.Items.Add(My.Resources.Messages.TrkGraTrkDescription)
            cboXSort.Items.Add(My.Resources.Messages.TrkGraTrkComment)
            cboXSort.Items.Add(My.Resources.Messages.TrkGraDisTotal)
            cboXSort.Items.Add(My.Resources.Messages.TrkGraTimTotal)
            cboXSort.Items.Add(My.Resources.Messages.TrkGraSpeAverage)
            cboXSort.Items.Add(My.Resources.Messages.TrkGraAltTotUphill)
            cboXSort.Items.Add(My.Resources.Messages.TrkGraAltTotDownhill)
            cboXSort.Items.Add(My.Resources.Messages.TrkGraEstEffortAve)
            cboXSort.Items.Add(My.Resources.Messages.TrkGraEstKcal)
            cboXSort.Items.Add(My.Resources.Messages.TrkGraEstWeiLostKg)
            ' The default sort is by start hour.
            cboXSort.SelectedIndex = 0

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Fills the Y metric list. Each text must match one of the If/Case comparisons in DrawGraph
    ''' that set the scale, title and bar value. An entry with no match there gets bars of value 0
    ''' and keeps the previous YScaleMax.
    ''' </summary>
    Private Sub DefineYAxes()
        Try

            'definisco asse y
            cboYAxes.Items.Clear()
            cboYAxes.Items.Add(My.Resources.Messages.TrkGraDistance)
            cboYAxes.Items.Add(My.Resources.Messages.TrkGraTime)
            cboYAxes.Items.Add(My.Resources.Messages.TrkGraSpeed)
            cboYAxes.Items.Add(My.Resources.Messages.TrkGraAscent)
            cboYAxes.Items.Add(My.Resources.Messages.TrkGraDescent)
            cboYAxes.Items.Add(My.Resources.Messages.TrkGraEstEffortAve)
            cboYAxes.Items.Add(My.Resources.Messages.TrkGraEstKcal)
            cboYAxes.Items.Add(My.Resources.Messages.TrkGraEstWeiLostKg)
            cboYAxes.SelectedIndex = 0

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Sorts the data, computes the axis scales and styling, then builds one BarGraph.ValueType per
    ''' entry of mTrkData and draws it. The bar index the graph reports on hover is therefore a
    ''' position in mTrkData as it was sorted here.
    ''' </summary>
    Friend Sub DrawGraph()
        Try

            ' Forms owned by this one, such as an info popup, are closed first, because after the
            ' re-sort they may describe a bar that has moved.
            CloseOwnedForms()

            ' Exits during the short spans in which either combo box has been cleared and not yet
            ' refilled.
            If cboXSort.SelectedItem Is Nothing OrElse cboYAxes.SelectedItem Is Nothing Then Exit Sub

            'sort elementi
            Select Case cboXSort.SelectedItem.ToString
                ' Sorts in ascending order by the selected key, matched on its display text.
                ' List.Sort is not stable, so tracks with equal keys may swap places between
                ' draws. Because the list is sorted in place, later hover indices refer to the new
                ' order.
                Case My.Resources.Messages.TrkGraHouStartTravel
                    mTrkData.Sort(Function(x, y) x.lTrkComputeData.lHouStartTravel.CompareTo(y.lTrkComputeData.lHouStartTravel))
                Case My.Resources.Messages.TrkGraTrkName
                    mTrkData.Sort(Function(x, y) x.lTrkComputeData.lTrkName.CompareTo(y.lTrkComputeData.lTrkName))
                Case My.Resources.Messages.TrkGraTrkDescription
                    mTrkData.Sort(Function(x, y) x.lTrkComputeData.lTrkDesc.CompareTo(y.lTrkComputeData.lTrkDesc))
                Case My.Resources.Messages.TrkGraTrkComment
                    mTrkData.Sort(Function(x, y) x.lTrkComputeData.lTrkCmt.CompareTo(y.lTrkComputeData.lTrkCmt))
                Case My.Resources.Messages.TrkGraDisTotal
                    mTrkData.Sort(Function(x, y) x.lTrkComputeData.lDisTotal.CompareTo(y.lTrkComputeData.lDisTotal))
                Case My.Resources.Messages.TrkGraTimTotal
                    mTrkData.Sort(Function(x, y) x.lTrkComputeData.lTimTotal.CompareTo(y.lTrkComputeData.lTimTotal))
                Case My.Resources.Messages.TrkGraSpeAverage
                    mTrkData.Sort(Function(x, y) x.lTrkComputeData.lSpeAverage.CompareTo(y.lTrkComputeData.lSpeAverage))
                Case My.Resources.Messages.TrkGraAltTotUphill
                    mTrkData.Sort(Function(x, y) x.lTrkComputeData.lAltTotUphill.CompareTo(y.lTrkComputeData.lAltTotUphill))
                Case My.Resources.Messages.TrkGraAltTotDownhill
                    mTrkData.Sort(Function(x, y) x.lTrkComputeData.lAltTotDownhill.CompareTo(y.lTrkComputeData.lAltTotDownhill))
                Case My.Resources.Messages.TrkGraEstEffortAve
                    mTrkData.Sort(Function(x, y) x.lTrkComputeData.lEstEffortAve.CompareTo(y.lTrkComputeData.lEstEffortAve))
                Case My.Resources.Messages.TrkGraEstKcal
                    mTrkData.Sort(Function(x, y) x.lTrkComputeData.lEstKcal.CompareTo(y.lTrkComputeData.lEstKcal))
                Case My.Resources.Messages.TrkGraEstWeiLostKg
                    mTrkData.Sort(Function(x, y) x.lTrkComputeData.lEstWeiLostKg.CompareTo(y.lTrkComputeData.lEstWeiLostKg))
            End Select

            'definisco scale dei dati
            Dim lDisTotal As Double = Double.MinValue
            Dim lTimTotal As Double = Double.MinValue
            Dim lSpeAverage As Double = Double.MinValue
            Dim lAltTotUphill As Double = Double.MinValue
            Dim lAltTotDownhill As Double = Double.MinValue
            Dim lEstEffortAve As Double = Double.MinValue
            Dim lEstKcal As Double = Double.MinValue
            Dim lEstWeiLostKg As Double = Double.MinValue
            ' Finds the largest value of each metric across all tracks. A value of Double.MinValue
            ' marks a missing statistic and counts as 0, so with at least one track every maximum
            ' is 0 or more. All eight maxima are computed, although only the selected metric is
            ' used below.
            For Each lTrkData As TrkDataType In mTrkData
                If If(lTrkData.lTrkComputeData.lDisTotal = Double.MinValue, 0, lTrkData.lTrkComputeData.lDisTotal) > lDisTotal Then lDisTotal = If(lTrkData.lTrkComputeData.lDisTotal = Double.MinValue, 0, lTrkData.lTrkComputeData.lDisTotal)
                If If(lTrkData.lTrkComputeData.lTimTotal = Double.MinValue, 0, lTrkData.lTrkComputeData.lTimTotal) > lTimTotal Then lTimTotal = If(lTrkData.lTrkComputeData.lTimTotal = Double.MinValue, 0, lTrkData.lTrkComputeData.lTimTotal)
                If If(lTrkData.lTrkComputeData.lSpeAverage = Double.MinValue, 0, lTrkData.lTrkComputeData.lSpeAverage) > lSpeAverage Then lSpeAverage = If(lTrkData.lTrkComputeData.lSpeAverage = Double.MinValue, 0, lTrkData.lTrkComputeData.lSpeAverage)
                If If(lTrkData.lTrkComputeData.lAltTotUphill = Double.MinValue, 0, lTrkData.lTrkComputeData.lAltTotUphill) > lAltTotUphill Then lAltTotUphill = If(lTrkData.lTrkComputeData.lAltTotUphill = Double.MinValue, 0, lTrkData.lTrkComputeData.lAltTotUphill)
                If If(lTrkData.lTrkComputeData.lAltTotDownhill = Double.MinValue, 0, lTrkData.lTrkComputeData.lAltTotDownhill) > lAltTotDownhill Then lAltTotDownhill = If(lTrkData.lTrkComputeData.lAltTotDownhill = Double.MinValue, 0, lTrkData.lTrkComputeData.lAltTotDownhill)
                If If(lTrkData.lTrkComputeData.lEstEffortAve = Double.MinValue, 0, lTrkData.lTrkComputeData.lEstEffortAve) > lEstEffortAve Then lEstEffortAve = If(lTrkData.lTrkComputeData.lEstEffortAve = Double.MinValue, 0, lTrkData.lTrkComputeData.lEstEffortAve)
                If If(lTrkData.lTrkComputeData.lEstKcal = Double.MinValue, 0, lTrkData.lTrkComputeData.lEstKcal) > lEstKcal Then lEstKcal = If(lTrkData.lTrkComputeData.lEstKcal = Double.MinValue, 0, lTrkData.lTrkComputeData.lEstKcal)
                If If(lTrkData.lTrkComputeData.lEstWeiLostKg = Double.MinValue, 0, lTrkData.lTrkComputeData.lEstWeiLostKg) > lEstWeiLostKg Then lEstWeiLostKg = If(lTrkData.lTrkComputeData.lEstWeiLostKg = Double.MinValue, 0, lTrkData.lTrkComputeData.lEstWeiLostKg)
            Next
            ' Converts the maxima into the display units used by the bars: distances and speed
            ' through the App scale factors, and time from seconds to minutes (for example, 5400 s
            ' becomes 90). The effort value is not converted.
            lDisTotal = lDisTotal / App.gDistanceScale
            lTimTotal = lTimTotal / 60
            lSpeAverage = lSpeAverage / App.gSpeedScale
            lAltTotUphill = lAltTotUphill / App.gShortDistanceScale
            lAltTotDownhill = lAltTotDownhill / App.gShortDistanceScale
            lEstKcal = lEstKcal / 1
            lEstWeiLostKg = lEstWeiLostKg / App.gWeightScale

            'definisco parametri grafici
            graGraph.GradientTopColor = Cartography.Functions.RgbToColor(App.gPreferences.altProfile.gradientTop)
            ' Colours, fonts and line widths all come from the altProfile preference group.
            graGraph.GradientBottomColor = Cartography.Functions.RgbToColor(App.gPreferences.altProfile.gradientBottom)
            graGraph.TitleFont = Cartography.Functions.GpxStyleToFont(App.gPreferences.altProfile.title.text.font)
            graGraph.TitleColor = Cartography.Functions.RgbToColor(App.gPreferences.altProfile.title.text.color)
            graGraph.GridColor = Cartography.Functions.RgbToColor(App.gPreferences.altProfile.grid.line.color)
            graGraph.GridLineWidth = CSng(App.gPreferences.altProfile.grid.line.width)
            graGraph.UnitFont = Cartography.Functions.GpxStyleToFont(App.gPreferences.altProfile.labels.text.font)
            graGraph.UnitColor = Cartography.Functions.RgbToColor(App.gPreferences.altProfile.labels.text.color)
            graGraph.CommentsLineColor = Cartography.Functions.RgbToColor(App.gPreferences.altProfile.commentsLine.line.color)
            graGraph.CommentsLineWidth = CSng(App.gPreferences.altProfile.commentsLine.line.width)
            graGraph.CommentsFont = Cartography.Functions.GpxStyleToFont(App.gPreferences.altProfile.comments.text.font)
            graGraph.CommentsColor = Cartography.Functions.RgbToColor(App.gPreferences.altProfile.comments.text.color)
            graGraph.CommentsRows = App.gPreferences.altProfile.commentsRows
            ' The bar width in pixels comes directly from the numeric control.
            graGraph.BarWidthInPixel = CInt(numBarWidth.Value)
            graGraph.XDisplayUnits = True
            graGraph.YDisplayUnits = True
            graGraph.ShowGridLines = chkShowGrid.Checked
            graGraph.MarginTitle = 0
            graGraph.MarginComments = App.gPreferences.altProfile.commentsPixels
            graGraph.MarginTop = 10
            graGraph.MarginRight = 70
            graGraph.MarginBottom = 10
            graGraph.MarginLeft = 10
            graGraph.MarginLeftUnits = 0
            graGraph.MarginBottomUnits = 0

            'aggiorno controllo di zoom
            pnlGraph.AutoScroll = True
            ' A zoom value of 10 fits the panel, and other values scale it in tenths. For example,
            ' an 800 px wide panel at zoom 25 gives a 2000 px wide graph, and AutoScroll lets the
            ' panel scroll over the excess.
            graGraph.Width = CInt(pnlGraph.Width * trkZoomX.Value / 10)
            graGraph.Height = CInt(pnlGraph.Height * trkZoomY.Value / 10)
            lblGraphWidth.Text = graGraph.Width.ToString
            lblGraphHeight.Text = graGraph.Height.ToString

            'definisco valore massimo in funzione di maxXdata e maxYdata
            graGraph.XScaleMax = mTrkData.Count
            ' Only the line matching the selected metric sets YScaleMax: the maximum plus 5 %,
            ' rounded up, and never below 1. For example, a longest distance of 42.3 gives 44.415,
            ' which becomes 45. With all values 0, the maximum is 1.
            If cboYAxes.SelectedItem.ToString = My.Resources.Messages.TrkGraDistance Then graGraph.YScaleMax = Math.Max(CLng(Math.Ceiling(lDisTotal + lDisTotal * cMargin)), 1)
            If cboYAxes.SelectedItem.ToString = My.Resources.Messages.TrkGraTime Then graGraph.YScaleMax = Math.Max(CLng(Math.Ceiling(lTimTotal + lTimTotal * cMargin)), 1)
            If cboYAxes.SelectedItem.ToString = My.Resources.Messages.TrkGraSpeed Then graGraph.YScaleMax = Math.Max(CLng(Math.Ceiling(lSpeAverage + lSpeAverage * cMargin)), 1)
            If cboYAxes.SelectedItem.ToString = My.Resources.Messages.TrkGraAscent Then graGraph.YScaleMax = Math.Max(CLng(Math.Ceiling(lAltTotUphill + lAltTotUphill * cMargin)), 1)
            If cboYAxes.SelectedItem.ToString = My.Resources.Messages.TrkGraDescent Then graGraph.YScaleMax = Math.Max(CLng(Math.Ceiling(lAltTotDownhill + lAltTotDownhill * cMargin)), 1)
            If cboYAxes.SelectedItem.ToString = My.Resources.Messages.TrkGraEstEffortAve Then graGraph.YScaleMax = Math.Max(CLng(Math.Ceiling(lEstEffortAve + lEstEffortAve * cMargin)), 1)
            If cboYAxes.SelectedItem.ToString = My.Resources.Messages.TrkGraEstKcal Then graGraph.YScaleMax = Math.Max(CLng(Math.Ceiling(lEstKcal + lEstKcal * cMargin)), 1)
            If cboYAxes.SelectedItem.ToString = My.Resources.Messages.TrkGraEstWeiLostKg Then graGraph.YScaleMax = Math.Max(CLng(Math.Ceiling(lEstWeiLostKg + lEstWeiLostKg * cMargin)), 1)

            'definisco separatore X/Y in funzione di lunghezza asse X/Y
            Dim lSepY As Integer = CInt(10 ^ (Math.Max(0, CStr(graGraph.XScaleMax).Length - 2)))
            Dim lSepX As Integer = CInt(10 ^ (Math.Max(0, CStr(graGraph.YScaleMax).Length - 2)))

            'arrotondo asse X/Y
            graGraph.XScaleMax = CLng((Math.Ceiling(graGraph.XScaleMax / lSepY)) * lSepY)
            graGraph.YScaleMax = CLng((Math.Ceiling(graGraph.YScaleMax / lSepX)) * lSepX)

            ' Only the time metric is labelled in minutes, and every other metric is labelled as a
            ' plain number.
            If cboYAxes.SelectedItem.ToString = My.Resources.Messages.TrkGraTime Then
                graGraph.YMeasureUnit = MeasureUnit.Minutes
            Else
                graGraph.YMeasureUnit = MeasureUnit.Number
            End If

            'definisco unita di misura dell'asse y
            graGraph.YScaleUnits = lSepX

            'correzione in caso di importi unitari
            Do
                ' Doubles the Y tick unit until there are at most 20 ticks, then rounds YScaleMax
                ' up to a multiple of that unit. For example, YScaleMax 45 with unit 1 goes to
                ' unit 2 (22.5 ticks), then unit 4 (11.25 ticks). Ceiling(45 / 4) * 4 then gives
                ' 48.
                If graGraph.YScaleMax / graGraph.YScaleUnits > 20 Then graGraph.YScaleUnits *= 2 Else Exit Do
            Loop

            'riapplico arrotondamento asse Y in funzione della nuova unita di misura dell'asse Y
            graGraph.YScaleMax = CInt(Math.Ceiling(graGraph.YScaleMax / graGraph.YScaleUnits) * graGraph.YScaleUnits)

            ' The title gives the axes: x is the track count, and y is the unit of the selected
            ' metric. The effort metric is shown on a 0-1 scale and kcal are shown as they are.
            graGraph.Title = My.Resources.Messages.TrkPerformance
            graGraph.Title += " (x => N, "
            If cboYAxes.SelectedItem.ToString = My.Resources.Messages.TrkGraDistance Then graGraph.Title += "y => " & App.gDistanceNick & ")"
            If cboYAxes.SelectedItem.ToString = My.Resources.Messages.TrkGraTime Then graGraph.Title += "y => " & My.Resources.Messages.UMTime & ")"
            If cboYAxes.SelectedItem.ToString = My.Resources.Messages.TrkGraSpeed Then graGraph.Title += "y => " & App.gSpeedNick & ")"
            If cboYAxes.SelectedItem.ToString = My.Resources.Messages.TrkGraAscent Then graGraph.Title += "y => " & App.gShortDistanceNick & ")"
            If cboYAxes.SelectedItem.ToString = My.Resources.Messages.TrkGraDescent Then graGraph.Title += "y => " & App.gShortDistanceNick & ")"
            If cboYAxes.SelectedItem.ToString = My.Resources.Messages.TrkGraEstEffortAve Then graGraph.Title += "y => 0-1)"
            If cboYAxes.SelectedItem.ToString = My.Resources.Messages.TrkGraEstKcal Then graGraph.Title += "y => kcal)"
            If cboYAxes.SelectedItem.ToString = My.Resources.Messages.TrkGraEstWeiLostKg Then graGraph.Title += "y => " & App.gWeightNick & ")"

            'tooltip automatici
            graGraph.AutoInfo = chkAutoInfo.Checked

            'inizializzo il grafico
            graGraph.InitializeGraphSheet()

            'disegno i dati
            Dim l As Integer = -1
            ' The array is sized to the number of tracks, and l runs in step with the For Each
            ' loop. Element l is therefore the bar for mTrkData(l), which is what
            ' graGraph_MouseMovePoint relies on.
            Dim lData(mTrkData.Count - 1) As BarGraph.ValueType
            For Each lTrkData As TrkDataType In mTrkData
                l += 1

                ' A missing statistic (Double.MinValue) gives a bar of 0. Otherwise the value is
                ' converted as for the scale and rounded to the preference decimals. Distance uses
                ' the speed decimals, time and kcal round to whole numbers, and effort is used
                ' unrounded.
                Select Case cboYAxes.SelectedItem.ToString
                    Case My.Resources.Messages.TrkGraDistance : lData(l).value = If(lTrkData.lTrkComputeData.lDisTotal = Double.MinValue, 0, Math.Round(lTrkData.lTrkComputeData.lDisTotal / App.gDistanceScale, App.gPreferences.speed.decimal))
                    Case My.Resources.Messages.TrkGraTime : lData(l).value = If(lTrkData.lTrkComputeData.lTimTotal = Double.MinValue, 0, Math.Round(lTrkData.lTrkComputeData.lTimTotal / 60, 0))
                    Case My.Resources.Messages.TrkGraSpeed : lData(l).value = If(lTrkData.lTrkComputeData.lSpeAverage = Double.MinValue, 0, Math.Round(lTrkData.lTrkComputeData.lSpeAverage / App.gSpeedScale, App.gPreferences.speed.decimal))
                    Case My.Resources.Messages.TrkGraAscent : lData(l).value = If(lTrkData.lTrkComputeData.lAltTotUphill = Double.MinValue, 0, Math.Round(lTrkData.lTrkComputeData.lAltTotUphill / App.gShortDistanceScale, App.gPreferences.shortDistance.decimal))
                    Case My.Resources.Messages.TrkGraDescent : lData(l).value = If(lTrkData.lTrkComputeData.lAltTotDownhill = Double.MinValue, 0, Math.Round(lTrkData.lTrkComputeData.lAltTotDownhill / App.gShortDistanceScale, App.gPreferences.shortDistance.decimal))
                    Case My.Resources.Messages.TrkGraEstEffortAve : lData(l).value = If(lTrkData.lTrkComputeData.lEstEffortAve = Double.MinValue, 0, lTrkData.lTrkComputeData.lEstEffortAve)
                    Case My.Resources.Messages.TrkGraEstKcal : lData(l).value = If(lTrkData.lTrkComputeData.lEstKcal = Double.MinValue, 0, Math.Round(lTrkData.lTrkComputeData.lEstKcal / 1, 0))
                    Case My.Resources.Messages.TrkGraEstWeiLostKg : lData(l).value = If(lTrkData.lTrkComputeData.lEstWeiLostKg = Double.MinValue, 0, Math.Round(lTrkData.lTrkComputeData.lEstWeiLostKg / App.gWeightScale, App.gPreferences.weight.decimal))
                End Select

                'tooltip dati
                Dim lTts As TimeSpan = New TimeSpan(0, CInt(If(lTrkData.lTrkComputeData.lTimTotal = Double.MinValue, 0, Math.Round(lTrkData.lTrkComputeData.lTimTotal / 60, 0))), 0)
                ' The tooltip lists the name, the comment and description when non-empty, then
                ' each statistic that is present. The time is rounded to whole minutes before
                ' being split into hours and minutes. For example, 5430 s is 90.5 min, which
                ' Math.Round makes 90 (half to even), shown as 1:30.
                lData(l).tip = My.Resources.Messages.DescTrk & ": " & lTrkData.lTrkComputeData.lTrkName &
                If(lTrkData.lTrkComputeData.lTrkCmt <> "", vbCrLf & lTrkData.lTrkComputeData.lTrkCmt, "") &
                If(lTrkData.lTrkComputeData.lTrkDesc <> "", vbCrLf & lTrkData.lTrkComputeData.lTrkDesc, "") &
                If(lTrkData.lTrkComputeData.lDisTotal = Double.MinValue, "", vbCrLf & My.Resources.Messages.TrkGraDistance & ": " & CStr(Math.Round(lTrkData.lTrkComputeData.lDisTotal / App.gDistanceScale, App.gPreferences.speed.decimal)) & " " & App.gDistanceNick) &
                If(lTrkData.lTrkComputeData.lTimTotal = Double.MinValue, "", vbCrLf & My.Resources.Messages.TrkGraTime & ": " & lTts.Hours.ToString & ":" & Format(lTts.Minutes, "00") & " hh:mm") &
                If(lTrkData.lTrkComputeData.lSpeAverage = Double.MinValue, "", vbCrLf & My.Resources.Messages.TrkGraSpeed & ": " & CStr(Math.Round(lTrkData.lTrkComputeData.lSpeAverage / App.gSpeedScale, App.gPreferences.speed.decimal)) & " " & App.gSpeedNick) &
                If(lTrkData.lTrkComputeData.lAltTotUphill = Double.MinValue, "", vbCrLf & My.Resources.Messages.TrkGraAscent & ": " & CStr(Math.Round(lTrkData.lTrkComputeData.lAltTotUphill / App.gShortDistanceScale, App.gPreferences.shortDistance.decimal)) & " " & App.gShortDistanceNick) &
                If(lTrkData.lTrkComputeData.lAltTotDownhill = Double.MinValue, "", vbCrLf & My.Resources.Messages.TrkGraDescent & ": " & CStr(Math.Round(lTrkData.lTrkComputeData.lAltTotDownhill / App.gShortDistanceScale, App.gPreferences.shortDistance.decimal)) & " " & App.gShortDistanceNick)
                ' The caption under a bar is the track name plus the description, or the comment
                ' when there is no description.
                lData(l).comment = lTrkData.lTrkComputeData.lTrkName
                If lTrkData.lTrkComputeData.lTrkDesc <> "" Then lData(l).comment += vbCrLf & lTrkData.lTrkComputeData.lTrkDesc Else If lTrkData.lTrkComputeData.lTrkCmt <> "" Then lData(l).comment += vbCrLf & lTrkData.lTrkComputeData.lTrkCmt

            Next

            'scrivi larghezza asse X
            graGraph.DrawGraph(lData,
                               Cartography.Functions.RgbToColor(App.gPreferences.altProfile.line.line.color), CSng(App.gPreferences.altProfile.line.line.width),
                               Cartography.Functions.RgbToColor(App.gPreferences.altProfile.bar.fill.color))
        Catch ex1 As ObjectDisposedException
        Catch ex As Exception
            ' An ObjectDisposedException in the Catch above ends the draw silently. Any other
            ' exception is reported and ends the program.
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Closes and disposes every owned form. Each owned form is cast to DockContent by the For
    ''' Each, so an owned form of any other type would raise an exception here.
    ''' </summary>
    Private Sub CloseOwnedForms()
        Try

            For Each lFrm As DockContent In Me.OwnedForms
                lFrm.Close()
                lFrm.Dispose()
            Next

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Exposes mRefreshActive to the Closing handler.
    ''' </summary>
    Private Function WaitDrawing() As Boolean
        Try

            Return mRefreshActive

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Function

    ''' <summary>
    ''' Stopping and starting the timer restarts its 200 ms interval, so a continuous resize keeps
    ''' postponing the redraw.
    ''' </summary>
    Private Sub pnlGraph_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlGraph.Resize
        Try

            'reset timer
            resizeTimer.Stop()
            resizeTimer.Start()

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' The timer is stopped first, so each burst of resizes produces exactly one tick and one
    ''' redraw.
    ''' </summary>
    Private Sub resizeTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles resizeTimer.Tick
        Try

            'arresto timer
            resizeTimer.Stop()

            'aggiorno grafico
            If Not mFlLoad Then DrawGraph()

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub graGraph_MouseWheel(ByVal sender As Object, ByVal e As MouseEventArgs) Handles graGraph.MouseWheel
        Try

            AdjustZoom(e.Delta)

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Records where the drag started, both inside the graph and on screen. The screen position is
    ''' later used to place the info popup.
    ''' </summary>
    Private Sub graGraph_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles graGraph.MouseDown
        Try

            mCurrentMouse = New Point(e.X, e.Y)
            mCurrentCursor = System.Windows.Forms.Cursor.Position

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Drag-scrolls the panel with the left button held. The AutoScrollPosition getter returns
    ''' negative offsets while the setter takes positive ones, hence Abs. The new offset is the
    ''' current offset minus the distance moved. For example, an offset of 100 with a press at x=300
    ''' and the mouse now at x=280 gives 100 - 280 + 300 = 120.
    ''' </summary>
    Private Sub graGraph_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles graGraph.MouseMove
        Try

            If e.Button = MouseButtons.Left Then
                pnlGraph.AutoScrollPosition = New Point((Math.Abs(pnlGraph.AutoScrollPosition.X) - e.X) + mCurrentMouse.X, (Math.Abs(pnlGraph.AutoScrollPosition.Y) - e.Y) + mCurrentMouse.Y)
            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' index is the bar under the mouse, or negative for none. Because the bars were built in
    ''' mTrkData order, mTrkData(index) gives back the track's original file and track positions,
    ''' which the context menu uses.
    ''' </summary>
    Private Sub graGraph_MouseMovePoint(ByVal sender As Object, ByVal e As MouseEventArgs, ByVal index As Integer) Handles graGraph.MouseMovePoint
        Try

            mFil = -1
            mTrk = -1
            If index >= 0 Then
                mFil = mTrkData(index).iFil
                mTrk = mTrkData(index).iTrk
            End If
            graGraph.Cursor = Cursors.Default

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' The sort, metric, grid, bar width and zoom controls all redraw through DrawGraph, but only
    ''' after Load has finished.
    ''' </summary>
    Private Sub cboXSort_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboXSort.SelectedIndexChanged
        Try

            If Not mFlLoad Then DrawGraph()

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cboYAxes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboYAxes.SelectedIndexChanged
        Try

            If Not mFlLoad Then DrawGraph()

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub chkShowGrid_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowGrid.CheckedChanged
        Try

            If Not mFlLoad Then DrawGraph()

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub chkAutoInfo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAutoInfo.CheckedChanged
        Try

            ' Only the graph property changes here, with no redraw. DrawGraph also reapplies the
            ' checkbox state on each draw.
            graGraph.AutoInfo = chkAutoInfo.Checked

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub chkBaseZero_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            If Not mFlLoad Then DrawGraph()

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub numBarWidth_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles numBarWidth.ValueChanged
        Try

            If Not mFlLoad Then DrawGraph()

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub trkZoom_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trkZoomX.Scroll, trkZoomY.Scroll
        Try

            If Not mFlLoad Then DrawGraph()

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes every track's statistics from mGpxs, the same as on focus, which also resets both
    ''' combo boxes.
    ''' </summary>
    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        Try

            RefreshData()

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdCopyToClipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyToClipboard.Click
        Try

            ' Copies the current graph image to the clipboard as 24-bit RGB.
            graGraph.ClipboardImage(System.Drawing.Imaging.PixelFormat.Format24bppRgb)

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdSaveImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveImage.Click
        Try

            SaveFileDialog1.Title = My.Resources.Messages.SaveImage
            SaveFileDialog1.FileName = ""
            SaveFileDialog1.InitialDirectory = ""
            SaveFileDialog1.Filter = "Supported Images (" & App.gSaveExts1 & ")|" & App.gSaveExts2
            ' Substring(1) drops the first character of cExtJpg, so the dialog receives the
            ' extension without its leading character.
            SaveFileDialog1.DefaultExt = App.cExtJpg.Substring(1)
            SaveFileDialog1.CheckFileExists = False
            SaveFileDialog1.CheckPathExists = True
            SaveFileDialog1.OverwritePrompt = True
            SaveFileDialog1.ValidateNames = True
            SaveFileDialog1.AddExtension = True
            If SaveFileDialog1.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub

            ' Repaints the form after the dialog closes and before the save, so the graph is not
            ' saved with the dialog's leftover on screen.
            Refresh()
            Cursor = Cursors.WaitCursor

            'salvo immagine
            graGraph.SaveImage(SaveFileDialog1.FileName, System.Drawing.Imaging.PixelFormat.Format24bppRgb)

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Try

            Me.Close()

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' The menu opens only while a bar is under the mouse. That keeps mFil and mTrk valid indexes
    ''' for every item below.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        Try

            If mFil = -1 Or mTrk = -1 Then e.Cancel = True
            graGraph.Cursor = Cursors.Default

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Finds the entry matching mFil/mTrk by a linear scan and builds the same text as the bar
    ''' tooltip. If no entry matches, the popup shows an empty string.
    ''' </summary>
    Private Sub InfoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InfoToolStripMenuItem.Click
        Try

            Dim lTrkDescription As String = ""
            For Each lTrkDataType As TrkDataType In mTrkData
                If lTrkDataType.iFil = mFil And lTrkDataType.iTrk = mTrk Then
                    Dim lTts As TimeSpan = New TimeSpan(0, CInt(If(lTrkDataType.lTrkComputeData.lTimTotal = Double.MinValue, 0, Math.Round(lTrkDataType.lTrkComputeData.lTimTotal / 60, 0))), 0)
                    lTrkDescription = My.Resources.Messages.DescTrk & ": " & lTrkDataType.lTrkComputeData.lTrkName &
                                    If(lTrkDataType.lTrkComputeData.lTrkCmt <> "", vbCrLf & lTrkDataType.lTrkComputeData.lTrkCmt, "") &
                                    If(lTrkDataType.lTrkComputeData.lTrkDesc <> "", vbCrLf & lTrkDataType.lTrkComputeData.lTrkDesc, "") &
                                    If(lTrkDataType.lTrkComputeData.lDisTotal = Double.MinValue, "", vbCrLf & My.Resources.Messages.TrkGraDistance & ": " & CStr(Math.Round(lTrkDataType.lTrkComputeData.lDisTotal / App.gDistanceScale, App.gPreferences.speed.decimal)) & " " & App.gDistanceNick) &
                                    If(lTrkDataType.lTrkComputeData.lTimTotal = Double.MinValue, "", vbCrLf & My.Resources.Messages.TrkGraTime & ": " & lTts.Hours.ToString & ":" & Format(lTts.Minutes, "00") & " hh:mm") &
                                    If(lTrkDataType.lTrkComputeData.lSpeAverage = Double.MinValue, "", vbCrLf & My.Resources.Messages.TrkGraSpeed & ": " & CStr(Math.Round(lTrkDataType.lTrkComputeData.lSpeAverage / App.gSpeedScale, App.gPreferences.speed.decimal)) & " " & App.gSpeedNick) &
                                    If(lTrkDataType.lTrkComputeData.lAltTotUphill = Double.MinValue, "", vbCrLf & My.Resources.Messages.TrkGraAscent & ": " & CStr(Math.Round(lTrkDataType.lTrkComputeData.lAltTotUphill / App.gShortDistanceScale, App.gPreferences.shortDistance.decimal)) & " " & App.gShortDistanceNick) &
                                    If(lTrkDataType.lTrkComputeData.lAltTotDownhill = Double.MinValue, "", vbCrLf & My.Resources.Messages.TrkGraDescent & ": " & CStr(Math.Round(lTrkDataType.lTrkComputeData.lAltTotDownhill / App.gShortDistanceScale, App.gPreferences.shortDistance.decimal)) & " " & App.gShortDistanceNick)
                End If
            Next
            ' Assigning the WithEvents field attaches the Load and KeyPress handlers to this new
            ' popup and detaches them from any earlier one.
            frmAttribObjGraph = New frmAttribObjGraph()
            frmAttribObjGraph.mObjInfo = lTrkDescription
            FunctionsFrm.VisualizzaForm(frmAttribObjGraph, Nothing, DockState.Float, Me, False)

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub FindStartOnMapsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FindStartOnMapsToolStripMenuItem.Click
        Try

            ' mFil and mTrk were taken from positions in mGpxs during RefreshData (the demo track in
            ' the trial), and index the same list here.
            If Not IsNothing(mGpxs.gpxFileCollection(mFil).gpxs.trkCollection(mTrk).trksegCollection) AndAlso mGpxs.gpxFileCollection(mFil).gpxs.trkCollection(mTrk).trksegCollection.Count > 0 Then
                If Not IsNothing(mGpxs.gpxFileCollection(mFil).gpxs.trkCollection(mTrk).trksegCollection(0).trkptCollection) AndAlso mGpxs.gpxFileCollection(mFil).gpxs.trkCollection(mTrk).trksegCollection(0).trkptCollection.Count > 0 Then
                    ' Uses the first point of the first segment, converting its longitude and
                    ' latitude from degrees to radians (longitude first). The Finally below
                    ' redraws the map forms around App.gGeoCoordFind even when no point was found,
                    ' in which case the previous find coordinate is used.
                    App.gGeoCoordFind = New GeoCoordRad(DegToRad(mGpxs.gpxFileCollection(mFil).gpxs.trkCollection(mTrk).trksegCollection(0).trkptCollection(0).lon), DegToRad(mGpxs.gpxFileCollection(mFil).gpxs.trkCollection(mTrk).trksegCollection(0).trkptCollection(0).lat), 0)
                End If
            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            frmMdi.DrawMapForms(True, True, True, True, True, True, True, App.gGeoCoordFind)
        End Try
    End Sub

    Private Sub FindEndOnMapsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FindEndOnMapsToolStripMenuItem.Click
        Try

            If Not IsNothing(mGpxs.gpxFileCollection(mFil).gpxs.trkCollection(mTrk).trksegCollection) AndAlso mGpxs.gpxFileCollection(mFil).gpxs.trkCollection(mTrk).trksegCollection.Count > 0 Then
                If Not IsNothing(mGpxs.gpxFileCollection(mFil).gpxs.trkCollection(mTrk).trksegCollection(0).trkptCollection) AndAlso mGpxs.gpxFileCollection(mFil).gpxs.trkCollection(mTrk).trksegCollection(0).trkptCollection.Count > 0 Then
                    ' Uses the last point of the last segment as the track's end.
                    Dim lIdxTrkSeg As Integer = mGpxs.gpxFileCollection(mFil).gpxs.trkCollection(mTrk).trksegCollection.Count - 1
                    Dim lIdxTrkPt As Integer = mGpxs.gpxFileCollection(mFil).gpxs.trkCollection(mTrk).trksegCollection(lIdxTrkSeg).trkptCollection.Count - 1
                    App.gGeoCoordFind = New GeoCoordRad(DegToRad(mGpxs.gpxFileCollection(mFil).gpxs.trkCollection(mTrk).trksegCollection(lIdxTrkSeg).trkptCollection(lIdxTrkPt).lon), DegToRad(mGpxs.gpxFileCollection(mFil).gpxs.trkCollection(mTrk).trksegCollection(lIdxTrkSeg).trkptCollection(lIdxTrkPt).lat), 0)
                End If
            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            frmMdi.DrawMapForms(True, True, True, True, True, True, True, App.gGeoCoordFind)
        End Try
    End Sub

    Private Sub SelectTrackToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SelectTrackToolStripMenuItem.Click
        Try

            ' Only sets the selection flag in the track's extensions. Nothing is redrawn here.
            mGpxs.gpxFileCollection(mFil).gpxs.trkCollection(mTrk).extensions.trkoptions.selected = True

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub StatisticsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StatisticsToolStripMenuItem.Click
        Try

            Dim lFrm As New frmAttribTrackStats
            ' The statistics form takes an array, so a one-element array is built holding just the
            ' hovered track.
            ReDim lFrm.mTrks(0)
            lFrm.mTrks(0) = mGpxs.gpxFileCollection(mFil).gpxs.trkCollection(mTrk)
            FunctionsFrm.VisualizzaForm(lFrm, frmMdi.DockPanel1, DockState.Float, frmMdi, False)

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub GraphsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GraphsToolStripMenuItem.Click
        Try

            Dim lFrm As New frmAttribTrackGraphs
            ' Passes the hovered track object to the per-track graph form.
            lFrm.mTrk = mGpxs.gpxFileCollection(mFil).gpxs.trkCollection(mTrk)
            FunctionsFrm.VisualizzaForm(lFrm, frmMdi.DockPanel1, DockState.Float, frmMdi, False)

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub ExportDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportDataToolStripMenuItem.Click
        Try

            Dim lTrk As trkType = mGpxs.gpxFileCollection(mFil).gpxs.trkCollection(mTrk)

            Dim lSaveFileDlg As New System.Windows.Forms.SaveFileDialog
            lSaveFileDlg.Title = Text
            lSaveFileDlg.CheckFileExists = False
            lSaveFileDlg.CheckPathExists = True
            lSaveFileDlg.OverwritePrompt = True
            lSaveFileDlg.ValidateNames = True
            lSaveFileDlg.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            lSaveFileDlg.FileName = lTrk.name
            lSaveFileDlg.Filter = "CSV file (*.csv)|*.csv|All Files|*.*"
            If lSaveFileDlg.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub

            Cursor = Cursors.WaitCursor

            'computo dati traccia
            Dim lTrkData As FunctionsGpx.TrkComputeDataType = FunctionsGpx.TrkComputeData(lTrk, True, True)

            'esporto i dati in un file CSV
            Try
                ' A failed CSV write is shown as an ordinary error message and the export stops,
                ' instead of ending the program.
                FunctionsGpx.TrkExportCsv(lSaveFileDlg.FileName, lTrk, lTrkData)
            Catch ex1 As Exception
                MessageBox.Show(ex1.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try

            'visualizzo il file
            If MessageBox.Show(My.Resources.Messages.OpenFile, Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.Yes Then
                ' The file is opened through the shell's file association. The Using disposes only
                ' the Process object, not the program that opens the file.
                Using lPrc As New Process()
                    lPrc.StartInfo.FileName = lSaveFileDlg.FileName
                    lPrc.StartInfo.UseShellExecute = True
                    lPrc.StartInfo.CreateNoWindow = False
                    Try
                        lPrc.Start()
                    Catch ex1 As Exception
                        MessageBox.Show(My.Resources.Messages.ErrorOpeningFile.Replace("{0}", lPrc.StartInfo.FileName), Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                End Using
            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Places the info popup next to the cursor position recorded at mouse down. The popup goes
    ''' left of or above the cursor only when there is room for its full width or height, and one
    ''' corner image is shown to match. For example, a cursor at (150, 600) with a 300x200 popup:
    ''' 150 is not greater than 300 and 600 is greater than 200, so only picImageBottomLeft is
    ''' visible and the location is (150, 400).
    ''' </summary>
    Private Sub frmAttribObjGraph_Load(sender As Object, e As EventArgs) Handles frmAttribObjGraph.Load
        Try

            'se x ritardi di visualizzazione del form (che comportano spostamenti sulla form),
            'imposto alcuni attributi sul load del form
            If mCurrentCursor.X > frmAttribObjGraph.Width Then
                If mCurrentCursor.Y > frmAttribObjGraph.Height Then
                    frmAttribObjGraph.picImageTopLeft.Visible = False
                    frmAttribObjGraph.picImageTopRight.Visible = False
                    frmAttribObjGraph.picImageBottomLeft.Visible = False
                    frmAttribObjGraph.picImageBottomRight.Visible = True
                    frmAttribObjGraph.Location = New Point(mCurrentCursor.X - frmAttribObjGraph.Width, mCurrentCursor.Y - frmAttribObjGraph.Height)
                Else
                    frmAttribObjGraph.picImageTopLeft.Visible = False
                    frmAttribObjGraph.picImageTopRight.Visible = True
                    frmAttribObjGraph.picImageBottomLeft.Visible = False
                    frmAttribObjGraph.picImageBottomRight.Visible = False
                    frmAttribObjGraph.Location = New Point(mCurrentCursor.X - frmAttribObjGraph.Width, mCurrentCursor.Y)
                End If
            Else
                If mCurrentCursor.Y > frmAttribObjGraph.Height Then
                    frmAttribObjGraph.picImageTopLeft.Visible = False
                    frmAttribObjGraph.picImageTopRight.Visible = False
                    frmAttribObjGraph.picImageBottomLeft.Visible = True
                    frmAttribObjGraph.picImageBottomRight.Visible = False
                    frmAttribObjGraph.Location = New Point(mCurrentCursor.X, mCurrentCursor.Y - frmAttribObjGraph.Height)
                Else
                    frmAttribObjGraph.picImageTopLeft.Visible = True
                    frmAttribObjGraph.picImageTopRight.Visible = False
                    frmAttribObjGraph.picImageBottomLeft.Visible = False
                    frmAttribObjGraph.picImageBottomRight.Visible = False
                    frmAttribObjGraph.Location = New Point(mCurrentCursor.X, mCurrentCursor.Y)
                End If
            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmAttrib_KeyPress(sender As Object, e As KeyPressEventArgs) Handles frmAttribObjGraph.KeyPress
        Try

            'se premuto esc
            If Asc(e.KeyChar) = Keys.Escape Then
                CType(sender, Form).Close()
            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Returns False when either string is Nothing or the lengths differ. Otherwise the loop
    ''' applies the same shift and XOR to the matching characters of both strings with the same
    ''' mask, so each step holds exactly when the two characters are equal. The result is True only
    ''' when every pair matches. The loop visits every character even after a mismatch.
    ''' </summary>
    Friend Function CompareKey(ByVal lKey1 As String, ByVal lKey2 As String) As Boolean
        Dim lResult As Boolean
        If lKey1 Is Nothing OrElse lKey2 Is Nothing Then
            lResult = False
        ElseIf lKey1.Length <> lKey2.Length Then
            lResult = False
        Else
            Dim lEqual As Boolean = True
            Dim lMask As Integer = 21
            For i As Integer = 0 To lKey1.Length - 1
                lEqual = lEqual AndAlso ((AscW(lKey1(i)) << 2) Xor lMask) = ((AscW(lKey2(i)) << 2) Xor lMask)
                lMask = (lMask * 7 + i) Mod 256
            Next
            lResult = lEqual
        End If
        Return lResult
    End Function

End Class
