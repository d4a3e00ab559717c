' Builds contour lines from DEM elevations over the extent of the calling map and stores them as
' vector themes in that map. Picking an elevation unit sets a scale and a nick and refills the
' interval, main-interval and resolution lists; the Create click then projects the map bounds to
' metric coordinates and walks a square grid over them twice. The first pass finds the minimum and
' maximum elevation, and the second pass samples the four corners of each cell and interpolates
' where each contour level crosses the cell edges, adding one short polyline per level and cell.
' Cancel only raises a flag that both passes poll between samples.
Imports Cartography
Imports WinForm

Friend Class frmMapUtCreateContourLines
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    Friend mFrmMap As frmMap 'form chiamante

    Dim mStop As Boolean = False

    Private mElevationScale As Double 'scala converisone da metri in unita utente

    Private mElevationNick As String 'nick unita elevazione

    Public Sub New()
        InitializeComponent()
        ' Scales the controls to the screen resolution and applies the user's theme before Load
        ' runs.
        FunctionsResolution.ResizeFormResolution(Me, 100)
        FunctionsTheme.LoadTheme(Me, gPreferences.general.theme)
    End Sub

    Private Sub frmMapUtCreateContourLines_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Restores the saved docking layout; Closing saves it back with the same empty key.
            Call FunctionsFrm.LoadLayout(CType(Me, WeifenLuo.WinFormsUI.Docking.DockContent), "")

            'colore annulla
            cmdCancel.ForeColor = FunctionsTheme.GetAlertColor(gPreferences.general.theme)

            cboElevationUnit.BeginUpdate()
            For i As Integer = 0 To gConversionUnits.conversionUnitCollection.Count - 1
                ' Only length units whose idUnit is one of the two listed values are offered as
                ' elevation units.
                If gConversionUnits.conversionUnitCollection(i).type = "length" AndAlso (gConversionUnits.conversionUnitCollection(i).idUnit = 9001 Or gConversionUnits.conversionUnitCollection(i).idUnit = 9002) Then cboElevationUnit.Items.Add(gConversionUnits.conversionUnitCollection(i).nick)
            Next
            cboElevationUnit.EndUpdate()
            ' Selecting an index fires cboElevationUnit_SelectedIndexChanged, which sets
            ' mElevationScale and mElevationNick and fills the other three lists, so Create never
            ' runs without a scale.
            cboElevationUnit.SelectedIndex = 1

            cboMainContourLinesWidth.SelectedIndex = 3

            ' Opaque white marks "no colour chosen": cmdCreate leaves the theme colour untouched
            ' while a label holds exactly this value, and the reset buttons put it back.
            lblContourLinesColor.BackColor = Color.FromArgb(255, 255, 255, 255)
            lblMainContourLinesColor.BackColor = Color.FromArgb(255, 255, 255, 255)

            lblOutput.Text = ""
            lblStep.Text = ""
        Catch ex As System.Exception
            ' FatalError reports the exception and End then shuts down the whole application, the
            ' same pattern used by every handler here.
            Call FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmMapUtCreateContourLines_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
            Call FunctionsFrm.SaveLayout(Me, "")
        Catch ex As System.Exception
            Call FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCreate.Click
        Try
            'coordinate minima e massime
            Dim lCartTL As New FunctionsCoord.GeoCoordRad(Cartography.Functions.DegToRad(CDbl(mFrmMap.mMap.metadata.bounds.minlon)), Cartography.Functions.DegToRad(CDbl(mFrmMap.mMap.metadata.bounds.maxlat)), 0)
            Dim lCartTR As New FunctionsCoord.GeoCoordRad(Cartography.Functions.DegToRad(CDbl(mFrmMap.mMap.metadata.bounds.maxlon)), Cartography.Functions.DegToRad(CDbl(mFrmMap.mMap.metadata.bounds.maxlat)), 0)
            Dim lCartBR As New FunctionsCoord.GeoCoordRad(Cartography.Functions.DegToRad(CDbl(mFrmMap.mMap.metadata.bounds.maxlon)), Cartography.Functions.DegToRad(CDbl(mFrmMap.mMap.metadata.bounds.minlat)), 0)
            Dim lCartBL As New FunctionsCoord.GeoCoordRad(Cartography.Functions.DegToRad(CDbl(mFrmMap.mMap.metadata.bounds.minlon)), Cartography.Functions.DegToRad(CDbl(mFrmMap.mMap.metadata.bounds.minlat)), 0)

            'coordinate minime e massime
            Dim lCoordTL As FunctionsCoord.CartMeters = lCartTL.ProjectionForward(mFrmMap.mMapDatum, mFrmMap.mMap.projectionPreset.projection)
            Dim lCoordTR As FunctionsCoord.CartMeters = lCartTR.ProjectionForward(mFrmMap.mMapDatum, mFrmMap.mMap.projectionPreset.projection)
            Dim lCoordBR As FunctionsCoord.CartMeters = lCartBR.ProjectionForward(mFrmMap.mMapDatum, mFrmMap.mMap.projectionPreset.projection)
            Dim lCoordBL As FunctionsCoord.CartMeters = lCartBL.ProjectionForward(mFrmMap.mMapDatum, mFrmMap.mMap.projectionPreset.projection)

            'coordinate tra cui interpolare
            Dim lMinX As Double = Math.Min(lCoordTL.X, lCoordBL.X)
            Dim lMaxX As Double = Math.Max(lCoordTR.X, lCoordBR.X)
            Dim lMinY As Double = Math.Min(lCoordBL.Y, lCoordBR.Y)
            Dim lMaxY As Double = Math.Max(lCoordTL.Y, lCoordTR.Y)

            'risoluzione
            Dim lDelta As Double = CInt(cboResolution.Text) * mElevationScale

            'tollerannza
            Dim lTolerance As Double = 0.0000000001

            'controllo di sicruezza che il dem non sia troppo denso high cut 2 ints
            Dim lCountWidth As Long = CInt(Math.Floor((lMaxX - lMinX + lTolerance) / lDelta) + 1)
            Dim lCountHeight As Long = CInt(Math.Floor((lMaxY - lMinY + lTolerance) / lDelta) + 1)
            ' The product is checked against Integer.MaxValue because it becomes
            ' proStatus.Maximum, which is an Integer.
            If lCountWidth * lCountHeight > Integer.MaxValue Then
                MessageBox.Show(My.Resources.Messages.TooMuchDetailRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' Source datum for ConvDatum in both passes.
            Dim lMapDatum As XsdDatums.datumType = Cartography.FunctionsXml.GetDatumById(gDatums, mFrmMap.mMap.datum.idDatum)

            ' Locks the inputs and swaps Create and Close for Cancel so settings cannot change
            ' while the passes run.
            proStatus.Visible = True
            proStatus.Value = 0
            proStatus.Maximum = lCountWidth * lCountHeight
            cmdCancel.Visible = True
            cmdCreate.Visible = False
            cmdClose.Visible = False
            pnlInput.Enabled = False
            lblOutput.Text = ""
            lblStep.Text = My.Resources.Messages.StepNum.Replace("{0}", "1").Replace("{1}", "2")
            Me.Refresh()
            Me.Cursor = Cursors.WaitCursor

            ' Reset on each run so a cancel from a previous run does not stop this one.
            mStop = False

            'il dem puo non essere disponibile per tutto 
            Dim lDemAvailable As Boolean = False

            'elevazzione minima e massima
            Dim lElevationMin As Double = Double.MaxValue
            Dim lElevationMax As Double = Double.MinValue

            ' The outer variable lY walks the X range and the inner lX walks the Y range; each
            ' sample is built as CartMeters(lY, lX), so the outer value fills the X slot.
            For lY As Double = lMinX To lMaxX Step lDelta
                For lX As Double = lMinY To lMaxY Step lDelta
                    ' DoEvents lets the Cancel click run inside this loop; its flag is checked
                    ' right after.
                    System.Windows.Forms.Application.DoEvents()
                    If mStop Then GoTo EndProcess

                    'elevazione ha la necesita di una coordinata geografica con datum wgs84
                    Dim lCoordGeog As FunctionsCoord.GeoCoordRad = Cartography.Functions.ConvDatum(New FunctionsCoord.CartMeters(lY, lX, 0).ProjectionInverse(mFrmMap.mMapDatum, mFrmMap.mMap.projectionPreset.projection), lMapDatum, gStdDatum)

                    'quota dal dem
                    Dim lElevation As Short = ElevationInUnit(FunctionsEle.GetElevation(lCoordGeog, gDirDem, gDemManager, gPreferences.demAv.priority, gPreferences.demAv.interpolation))

                    ' Only samples with data move the progress bar, so it may stop short of its
                    ' maximum.
                    If lElevation <> -32768 Then
                        If lElevation < lElevationMin Then lElevationMin = lElevation
                        If lElevation > lElevationMax Then lElevationMax = lElevation
                        proStatus.Value += 1
                    End If
                Next
            Next

            ' No sample had data: jump to cleanup with lDemAvailable still False, which shows the
            ' DEM-not-available message.
            If lElevationMin > lElevationMax Then GoTo EndProcess

            Dim lInterval As Short = cboContourLines.Text

            ' First contour level is the largest multiple of the interval not above the minimum:
            ' with a minimum of 137 and interval 50, Floor(2.74) = 2 gives 100.
            Dim lStartContour As Short = CShort(Math.Floor(lElevationMin / lInterval)) * lInterval
            Dim lEndContour As Short = CShort(Math.Ceiling(lElevationMax / lInterval)) * lInterval

            'carica le curve
            lblOutput.Text = My.Resources.Messages.AltitudeMinMax.Replace("{0}", CInt(lElevationMin).ToString).Replace("{1}", CInt(lElevationMax).ToString)

            ' Second pass reuses the same progress bar, now counted in cells that have data at all
            ' four corners.
            lblStep.Text = My.Resources.Messages.StepNum.Replace("{0}", "2").Replace("{1}", "2")
            proStatus.Value = 0
            Me.Refresh()

            For lY As Double = lMinX To lMaxX Step lDelta
                For lX As Double = lMinY To lMaxY Step lDelta
                    System.Windows.Forms.Application.DoEvents()
                    If mStop Then GoTo EndProcess

                    'interpola i punti del dem in questa coordinata
                    Dim lCoordTL2 As New FunctionsCoord.CartMeters(lY, lX, 0)
                    Dim lCoordTR2 As New FunctionsCoord.CartMeters(lY + lDelta, lX, 0)
                    Dim lCoordBL2 As New FunctionsCoord.CartMeters(lY, lX - lDelta, 0)
                    Dim lCoordBR2 As New FunctionsCoord.CartMeters(lY + lDelta, lX - lDelta, 0)

                    'elevazzione ha la necesita di una coordinata geografica con datum wgs84
                    Dim lCartTL2 As FunctionsCoord.GeoCoordRad = Cartography.Functions.ConvDatum(lCoordTL2.ProjectionInverse(mFrmMap.mMapDatum, mFrmMap.mMap.projectionPreset.projection), lMapDatum, gStdDatum)
                    Dim lCartTR2 As FunctionsCoord.GeoCoordRad = Cartography.Functions.ConvDatum(lCoordTR2.ProjectionInverse(mFrmMap.mMapDatum, mFrmMap.mMap.projectionPreset.projection), lMapDatum, gStdDatum)
                    Dim lCartBL2 As FunctionsCoord.GeoCoordRad = Cartography.Functions.ConvDatum(lCoordBL2.ProjectionInverse(mFrmMap.mMapDatum, mFrmMap.mMap.projectionPreset.projection), lMapDatum, gStdDatum)
                    Dim lCartBR2 As FunctionsCoord.GeoCoordRad = Cartography.Functions.ConvDatum(lCoordBR2.ProjectionInverse(mFrmMap.mMapDatum, mFrmMap.mMap.projectionPreset.projection), lMapDatum, gStdDatum)

                    'quota dal dem
                    Dim lElevationTL As Short = ElevationInUnit(FunctionsEle.GetElevation(lCartTL2, gDirDem, gDemManager, gPreferences.demAv.priority, gPreferences.demAv.interpolation))
                    Dim lElevationTR As Short = ElevationInUnit(FunctionsEle.GetElevation(lCartTR2, gDirDem, gDemManager, gPreferences.demAv.priority, gPreferences.demAv.interpolation))
                    Dim lElevationBL As Short = ElevationInUnit(FunctionsEle.GetElevation(lCartBL2, gDirDem, gDemManager, gPreferences.demAv.priority, gPreferences.demAv.interpolation))
                    Dim lElevationBR As Short = ElevationInUnit(FunctionsEle.GetElevation(lCartBR2, gDirDem, gDemManager, gPreferences.demAv.priority, gPreferences.demAv.interpolation))

                    ' A cell is used only when all four corners have data; otherwise it is skipped
                    ' without adding lines or progress.
                    If lElevationTL <> -32768 And lElevationTR <> -32768 And lElevationBL <> -32768 And lElevationBR <> -32768 Then
                        lDemAvailable = True
                        ' Levels run from lStartContour up to the highest corner in steps of the
                        ' interval; levels below every corner fail all four edge tests and add
                        ' nothing.
                        For lElevation As Short = lStartContour To Math.Max(Math.Max(lElevationTL, lElevationTR), Math.Max(lElevationBL, lElevationBR)) Step lInterval
                            Dim lCrosspoints As New List(Of FunctionsCoord.CartMeters)

                            Dim ratio As Double
                            ' Top edge: a level crosses it when it lies between the two corner
                            ' values and they differ; ratio is the fraction along the edge, e.g.
                            ' TL 120, TR 180 and level 150 give 0.5, the edge midpoint.
                            If (lElevationTL <> lElevationTR And ((lElevationTL <= lElevation And lElevation <= lElevationTR) Or (lElevationTR <= lElevation And lElevation <= lElevationTL))) Then
                                ratio = (lElevation - lElevationTL) / (lElevationTR - lElevationTL)
                                lCrosspoints.Add(New FunctionsCoord.CartMeters(lY + ratio * lDelta, lX, 0))
                            End If

                            ' Left edge, from TL down to BL, so the ratio is subtracted from lX.
                            If (lElevationTL <> lElevationBL And ((lElevationTL <= lElevation And lElevation <= lElevationBL) Or (lElevationBL <= lElevation And lElevation <= lElevationTL))) Then
                                ratio = (lElevation - lElevationTL) / (lElevationBL - lElevationTL)
                                lCrosspoints.Add(New FunctionsCoord.CartMeters(lY, lX - ratio * lDelta, 0))
                            End If

                            ' Right edge, from TR down to BR at X = lY + lDelta.
                            If ((lElevationTR <> lElevationBR) And ((lElevationTR <= lElevation And lElevation <= lElevationBR) Or (lElevationBR <= lElevation And lElevation <= lElevationTR))) Then
                                ratio = (lElevation - lElevationTR) / (lElevationBR - lElevationTR)
                                lCrosspoints.Add(New FunctionsCoord.CartMeters(lY + lDelta, lX - ratio * lDelta, 0))
                            End If

                            ' Bottom edge at Y = lX - lDelta, measured from BL toward BR.
                            If ((lElevationBL <> lElevationBR) And ((lElevationBL <= lElevation And lElevation <= lElevationBR) Or (lElevationBR <= lElevation And lElevation <= lElevationBL))) Then
                                ratio = (lElevation - lElevationBL) / (lElevationBR - lElevationBL)
                                lCrosspoints.Add(New FunctionsCoord.CartMeters(lY + ratio * lDelta, lX - lDelta, 0))
                            End If

                            ' Join all pairs of line endpoints together to get contours
                            If lCrosspoints.Count >= 2 Then
                                ' One theme per level, named by the level value and unit nick, so
                                ' every cell with that level adds to the same theme.
                                Dim lTheme As String = lElevation.ToString & " " & mElevationNick
                                Dim lIdTheme As Integer = FunctionsVect.GetThemeNum(mFrmMap.mMap, lTheme, gPreferences.vectorial.nameMaxLen)

                                ' -1 means no theme with this description exists yet, so one is
                                ' created and styled once.
                                If lIdTheme = -1 Then
                                    Dim lThemeNew As New XsdMap.themeType
                                    lThemeNew.desc = lTheme
                                    lThemeNew.selected = True
                                    lThemeNew.labelvis = False
                                    lThemeNew.shapevis = True
                                    ' A level that is a multiple of the main interval gets the
                                    ' main style: with interval 50 and main 250, levels 250 and
                                    ' 500 are main lines and 300 is not.
                                    If (lElevation Mod CInt(cboMainContourLines.Text)) = 0 Then
                                        If cboMainContourLinesWidth.Text <> "" Then lThemeNew.line.width = CInt(cboMainContourLinesWidth.Text)
                                        If lblMainContourLinesColor.BackColor <> Color.FromArgb(255, 255, 255, 255) Then lThemeNew.line.color = Cartography.Functions.ColorToRgb(lblMainContourLinesColor.BackColor)
                                    Else
                                        If cboContourLinesWidth.Text <> "" Then lThemeNew.line.width = CInt(cboContourLinesWidth.Text)
                                        If lblContourLinesColor.BackColor <> Color.FromArgb(255, 255, 255, 255) Then lThemeNew.line.color = Cartography.Functions.ColorToRgb(lblContourLinesColor.BackColor)
                                    End If
                                    mFrmMap.mMap.vect.themeCollection.Add(lThemeNew)
                                    ' The new theme was appended, so its index is the last one in
                                    ' the collection.
                                    lIdTheme = CType(mFrmMap.mMap.vect.themeCollection, System.Collections.ArrayList).Count - 1
                                End If

                                'aggiunge una nuova singola linea
                                Dim lPartNew As New XsdMap.partType
                                For Each lCrosspoint In lCrosspoints
                                    Dim lPointCoordNew As New XsdMap.pntType
                                    lPointCoordNew.x = lCrosspoint.X
                                    lPointCoordNew.y = lCrosspoint.Y
                                    lPartNew.Add(lPointCoordNew)
                                Next
                                Dim lPolyLineNew As New XsdMap.polyLineType
                                lPolyLineNew.partsCollection.Add(lPartNew)
                                mFrmMap.mMap.vect.themeCollection(lIdTheme).polyLinesCollection.Add(lPolyLineNew)
                            End If
                        Next
                        ' Progress advances once per cell with data, after all its levels are
                        ' processed.
                        proStatus.Value += 1
                    End If
                Next
            Next

' Reached on normal end, on cancel and when no data was found, so the form is unlocked in every
' case.
EndProcess:
            ' The map is marked modified only if at least one cell produced contour work.
            If lDemAvailable Then mFrmMap.mFlModMap = True
            ' Recomputes the vector bounds so they include the new lines.
            FunctionsVect.SetVectBounds(mFrmMap.mMap)

            ' Re-enables the MDI menus, redraws the map forms and refreshes the file manager to
            ' show the new themes.
            frmMdi.SetMenuMdi(True)
            frmMdi.DrawMapForms(False, True, False, False, False, False, False, Nothing)
            frmMdi.RefreshFileManager()

            proStatus.Visible = False
            cmdCancel.Visible = False
            cmdCreate.Visible = True
            cmdClose.Visible = True
            pnlInput.Enabled = True
            Me.Refresh()
            Me.Cursor = Cursors.Default

            ' Cancel takes precedence over the data check, so a cancelled run always reports the
            ' abort.
            If mStop Then
                MessageBox.Show(My.Resources.Messages.OperationAborted, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                If lDemAvailable Then
                    MessageBox.Show(My.Resources.Messages.OperationOk, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show(My.Resources.Messages.DemNotAvailable, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        Catch ex As System.Exception
            Call FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Try
            Me.Close()
        Catch ex As System.Exception
            Call FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            ' Only sets the flag; the running loop stops at its next DoEvents check and jumps to
            ' the cleanup.
            mStop = True
        Catch ex As System.Exception
            Call FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdContourLinesColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdContourLinesColor.Click
        Try
            ' Opens the dialog on the current colour; custom colours are loaded before and saved
            ' after, even when the dialog is cancelled.
            ColorDialog1.Color = lblContourLinesColor.BackColor
            ColorDialog1.CustomColors = GetCustomColors()
            If ColorDialog1.ShowDialog <> System.Windows.Forms.DialogResult.Cancel Then lblContourLinesColor.BackColor = ColorDialog1.Color
            Call SaveCustomColors(ColorDialog1.CustomColors)
        Catch ex As System.Exception
            Call FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdContourLinesColorReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdContourLinesColorReset.Click
        Try
            ' Back to the white sentinel, so new minor-line themes keep their default colour.
            lblContourLinesColor.BackColor = Color.FromArgb(255, 255, 255, 255)
        Catch ex As System.Exception
            Call FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdMainContourLinesColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMainContourLinesColor.Click
        Try
            ' Same as the minor-line picker, for the colour of main contour lines.
            ColorDialog1.Color = lblMainContourLinesColor.BackColor
            ColorDialog1.CustomColors = GetCustomColors()
            If ColorDialog1.ShowDialog <> System.Windows.Forms.DialogResult.Cancel Then lblMainContourLinesColor.BackColor = ColorDialog1.Color
            Call SaveCustomColors(ColorDialog1.CustomColors)
        Catch ex As System.Exception
            Call FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdMainContourLinesColorReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMainContourLinesColorReset.Click
        Try
            ' Back to the white sentinel, so new main-line themes keep their default colour.
            lblMainContourLinesColor.BackColor = Color.FromArgb(255, 255, 255, 255)
        Catch ex As System.Exception
            Call FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>A DEM elevation in metres turned into the chosen unit; -32768 (no data) stays as it is.</summary>
    Private Function ElevationInUnit(ByVal lElevation As Short) As Short
        ' CShort rounds to the nearest value with ties to even: a scale of 2 turns 101 into 50.5
        ' and then into 50.
        Return If(lElevation = -32768, lElevation, CShort(lElevation / mElevationScale))
    End Function

    Private Sub cboElevationUnit_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboElevationUnit.SelectedIndexChanged
        Try
            ' The unit is looked up by the nick shown in the combo, limited to length units.
            Dim lConversionUnitType As XsdConversionUnits.conversionUnitType = Cartography.FunctionsXml.GetConversionUnitByNick(gConversionUnits, cboElevationUnit.Text, "length")
            mElevationScale = lConversionUnitType.scale
            mElevationNick = lConversionUnitType.nick

            cboContourLines.Items.Clear()
            cboContourLines.BeginUpdate()
            ' A scale of 1 means elevations stay in metres, and these lists hold finer steps; any
            ' other unit gets coarser ones.
            If mElevationScale = 1.0 Then
                cboContourLines.Items.Add("10")
                cboContourLines.Items.Add("25")
                cboContourLines.Items.Add("50")
                cboContourLines.Items.Add("100")
                cboContourLines.Items.Add("250")
                cboContourLines.Items.Add("500")
                cboContourLines.Items.Add("1000")
            Else
                cboContourLines.Items.Add("25")
                cboContourLines.Items.Add("50")
                cboContourLines.Items.Add("100")
                cboContourLines.Items.Add("250")
                cboContourLines.Items.Add("500")
                cboContourLines.Items.Add("1000")
                cboContourLines.Items.Add("2000")
                cboContourLines.Items.Add("3000")
            End If
            cboContourLines.EndUpdate()
            ' The second entry is preselected: 25 with a scale of 1, 50 otherwise.
            cboContourLines.SelectedIndex = 1

            cboMainContourLines.Items.Clear()
            cboMainContourLines.BeginUpdate()
            If mElevationScale = 1.0 Then
                cboMainContourLines.Items.Add("50")
                cboMainContourLines.Items.Add("100")
                cboMainContourLines.Items.Add("250")
                cboMainContourLines.Items.Add("500")
                cboMainContourLines.Items.Add("1000")
            Else
                cboMainContourLines.Items.Add("100")
                cboMainContourLines.Items.Add("250")
                cboMainContourLines.Items.Add("500")
                cboMainContourLines.Items.Add("1000")
                cboMainContourLines.Items.Add("2000")
                cboMainContourLines.Items.Add("3000")
            End If
            cboMainContourLines.EndUpdate()
            ' The second entry is preselected: 100 with a scale of 1, 250 otherwise.
            cboMainContourLines.SelectedIndex = 1

            cboResolution.Items.Clear()
            cboResolution.BeginUpdate()
            If mElevationScale = 1.0 Then
                cboResolution.Items.Add("25")
                cboResolution.Items.Add("50")
                cboResolution.Items.Add("75")
                cboResolution.Items.Add("100")
                cboResolution.Items.Add("150")
                cboResolution.Items.Add("200")
                cboResolution.Items.Add("300")
                cboResolution.Items.Add("400")
                cboResolution.Items.Add("500")
                cboResolution.Items.Add("600")
                cboResolution.Items.Add("700")
                cboResolution.Items.Add("800")
                cboResolution.Items.Add("900")
                cboResolution.Items.Add("1000")
            Else
                cboResolution.Items.Add("50")
                cboResolution.Items.Add("75")
                cboResolution.Items.Add("100")
                cboResolution.Items.Add("150")
                cboResolution.Items.Add("200")
                cboResolution.Items.Add("300")
                cboResolution.Items.Add("400")
                cboResolution.Items.Add("500")
                cboResolution.Items.Add("600")
                cboResolution.Items.Add("700")
                cboResolution.Items.Add("800")
                cboResolution.Items.Add("900")
                cboResolution.Items.Add("1000")
                cboResolution.Items.Add("1200")
                cboResolution.Items.Add("1500")
                cboResolution.Items.Add("2000")
                cboResolution.Items.Add("3000")
            End If
            cboResolution.EndUpdate()
            ' The second entry is preselected: 50 with a scale of 1, 75 otherwise; cmdCreate
            ' multiplies it by the scale to get the grid step.
            cboResolution.SelectedIndex = 1
        Catch ex As System.Exception
            Call FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

End Class
