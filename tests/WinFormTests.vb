Imports System.IO
Imports Xunit
Imports WinForm

' Part 002: the rules the WinForm controls carry for the program's jobs. The controls paint through
' window handles, so these tests need a display (Xvfb in CI).
Public Class WinFormTests

    ''' <summary>
    ''' Every file goes into one WinFormTests folder under the temp path. The name is a GUID in "N"
    ''' form, 32 hex digits with no dashes, so files never collide between tests or runs.
    ''' </summary>
    Private Shared Function TempFile(ext As String) As String
        Dim lDir As String = Path.Combine(Path.GetTempPath(), "WinFormTests")
        Directory.CreateDirectory(lDir)
        Return Path.Combine(lDir, Guid.NewGuid().ToString("N") & ext)
    End Function

    ''' <summary>
    ''' ToArgb compares colours as plain integers. Comparing Color values directly would also
    ''' compare names, so a read pixel would never equal Color.Red.
    ''' </summary>
    Private Shared Function Rgb(bmp As Bitmap, x As Integer, y As Integer) As Integer
        Return bmp.GetPixel(x, y).ToArgb()
    End Function

    ' A 200 x 100 image in quadrants: red and blue on top, green and yellow below.
    Private Shared Function QuadrantsPng() As String
        Dim lFile As String = TempFile(".png")
        Using lBmp As New Bitmap(200, 100), g As Graphics = Graphics.FromImage(lBmp)
            g.FillRectangle(Brushes.Red, 0, 0, 100, 50)
            g.FillRectangle(Brushes.Blue, 100, 0, 100, 50)
            g.FillRectangle(Brushes.Lime, 0, 50, 100, 50)
            g.FillRectangle(Brushes.Yellow, 100, 50, 100, 50)
            lBmp.Save(lFile, Imaging.ImageFormat.Png)
        End Using
        Return lFile
    End Function

    <Fact>
    Public Sub PictureBoxPlusShowsTheImageAtItsZoomAndScrollPosition()
        Using lBox As New PictureBoxPlus With {.Size = New Size(100, 50)}
            ' ImageSize reports the source's 200 x 100 pixels, whatever the box's size.
            lBox.LoadImage(QuadrantsPng())
            Assert.Equal(New Size(200, 100), lBox.ImageSize)

            ' Half size: the whole image fits the box, the right way up.
            lBox.ZoomFactor = 0.5
            ' DrawImage is called after each ZoomFactor change, before GetImage reads the view.
            lBox.DrawImage()
            Using lView As Bitmap = lBox.GetImage()
                ' At 0.5 each 100 x 50 quadrant becomes 50 x 25, so (25, 12) is roughly the middle
                ' of the red one.
                Assert.Equal(Color.Red.ToArgb(), Rgb(lView, 25, 12))
                Assert.Equal(Color.Blue.ToArgb(), Rgb(lView, 75, 12))
                Assert.Equal(Color.Lime.ToArgb(), Rgb(lView, 25, 37))
                Assert.Equal(Color.Yellow.ToArgb(), Rgb(lView, 75, 37))
            End Using

            ' Double size, scrolled to the far corner: the scroll position is in zoomed pixels, so
            ' (300, 150) shows image pixels from (150, 75), all in the yellow quadrant.
            lBox.ZoomFactor = 2
            lBox.ScrollPosition = New Point(300, 150)
            lBox.DrawImage()
            Using lView As Bitmap = lBox.GetImage()
                ' The 100 x 50 view at zoom 2 covers 50 x 25 image pixels, from (150, 75) to (200,
                ' 100). The corners checked, (5, 5) and (95, 45), land on about (152.5, 77.5) and
                ' (197.5, 97.5).
                Assert.Equal(Color.Yellow.ToArgb(), Rgb(lView, 5, 5))
                Assert.Equal(Color.Yellow.ToArgb(), Rgb(lView, 95, 45))
            End Using
        End Using
    End Sub

    <Theory>
    <InlineData(2)>
    <InlineData(4)>
    Public Sub BarGraphScalesEachValueBetweenZeroAndYScaleMax(lUnits As Integer)
        Using lGraph As New BarGraph With {.Size = New Size(200, 130), .Title = "", .ShowGridLines = False,
                                                                              .XDisplayUnits = False, .YDisplayUnits = False,
                                                                              .GradientTopColor = Color.White, .GradientBottomColor = Color.White,
                                                                              .MarginTitle = 10, .MarginComments = 0, .MarginTop = 10, .MarginBottom = 10,
                                                                              .MarginLeft = 10, .MarginLeftUnits = 10, .MarginBottomUnits = 10,
                                                                              .XScaleMax = 3, .YScaleMax = 10, .YScaleUnits = lUnits, .BarWidthInPixel = 20}
            ' InitializeGraphSheet must succeed before DrawGraph draws on the sheet.
            Assert.True(lGraph.InitializeGraphSheet())
            ' The plot area is 90 pixels high for 5 steps of 2 (or 2.5 of 4), so 18 (36) pixels per step;
            ' value 6 is 2 steps (1) below the top at y = 20, so the bar starts at y = 56 and runs down
            ' to the baseline at 110.
            Dim lValues() As BarGraph.ValueType = {New BarGraph.ValueType With {.value = 6, .tip = "", .comment = ""}}
            Assert.True(lGraph.DrawGraph(lValues, Color.Red, 1, Color.Red))
            Using lView As Bitmap = lGraph.GetImage()
                ' Both unit settings give the same pixels, because the top and the baseline do not
                ' depend on the step count. (30, 60) and (30, 105) lie just inside the bar that
                ' runs from 56 to 110. (30, 55) is one row above it and (30, 115) below the
                ' baseline.
                Assert.Equal(Color.Red.ToArgb(), Rgb(lView, 30, 60))
                Assert.Equal(Color.Red.ToArgb(), Rgb(lView, 30, 105))
                Assert.Equal(Color.White.ToArgb(), Rgb(lView, 30, 55))
                Assert.Equal(Color.White.ToArgb(), Rgb(lView, 30, 115))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub LineGraphPutsNegativeValuesBelowZero()
        Using lGraph As New LineGraph With {.Size = New Size(130, 140), .Title = "", .ShowGridLines = False, .ShowZeroLine = False,
                                                                                .XDisplayUnits = False, .YDisplayUnits = False,
                                                                                .GradientTopColor = Color.White, .GradientBottomColor = Color.White,
                                                                                .MarginTitle = 10, .MarginComments = 0, .MarginTop = 10, .MarginBottom = 10,
                                                                                .MarginLeft = 10, .MarginLeftUnits = 10, .MarginBottomUnits = 10, .MarginRight = 10,
                                                                                .XScaleMin = 0, .XScaleMax = 10, .XScaleUnits = 1,
                                                                                .YScaleMin = -5, .YScaleMax = 5, .YScaleUnits = 1}
            Assert.True(lGraph.InitializeGraphSheet())
            ' 10 pixels per unit on both axes: x = 4 lies at 4 * 10 + 20 = 60, and y = -2 lies 7 units
            ' below the top (y = 5) at 70 + 20 = 90.
            Dim lPoints() As LineGraph.PointType = {New LineGraph.PointType With {.point = New PointF(4, -2), .tip = "", .comment = ""},
                                                                                            New LineGraph.PointType With {.point = New PointF(8, -2), .tip = "", .comment = ""}}
            Assert.True(lGraph.DrawGraph(lPoints, LineGraph.PlotType.LineGraph, Color.Red, 1, 8, Color.Red))
            Using lView As Bitmap = lGraph.GetImage()
                ' The two points make a flat segment at y = 90, from x = 60 to x = 100, so (60,
                ' 90) is its left end. (60, 50) is where the value +2 would lie, and ShowZeroLine
                ' is False, so nothing else is drawn there.
                Assert.Equal(Color.Red.ToArgb(), Rgb(lView, 60, 90))
                Assert.Equal(Color.White.ToArgb(), Rgb(lView, 60, 50))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub DirtyTrackerNoticesAChangedFieldInANestedContainerButNotAnExcludedOne()
        ' lName sits two containers deep, in the group inside the panel. lSearch is excluded by
        ' the Name given to the tracker.
        Using lPanel As New Panel, lGroup As New GroupBox, lName As New TextBox, lSearch As New TextBox With {.Name = "txtSearch"}
            lGroup.Controls.Add(lName)
            lPanel.Controls.Add(lGroup)
            lPanel.Controls.Add(lSearch)
            Dim lTracker As New DirtyTracker({"txtSearch"})
            lTracker.Monitor(lPanel)

            ' Changing the excluded box must leave the tracker clean. Only the nested box may set
            ' IsDirty.
            lSearch.Text = "filter"
            Assert.False(lTracker.IsDirty)
            lName.Text = "Track 1"
            Assert.True(lTracker.IsDirty)
            lTracker.ResetDirty()
            Assert.False(lTracker.IsDirty)
        End Using
    End Sub

    <Fact>
    Public Sub ScalingAFormScalesAContextMenuSharedByTwoControlsOnce()
        Using lForm As New Form, lMenu As New ContextMenuStrip With {.Font = New Font("DejaVu Sans", 8), .ImageScalingSize = New Size(16, 16)}
            lForm.Controls.Add(New Label With {.ContextMenuStrip = lMenu})
            lForm.Controls.Add(New TextBox With {.ContextMenuStrip = lMenu})
            ' At 150 the menu's 8-point font becomes 12 and its 16-pixel images become 24. If the
            ' menu were scaled once for each of the two controls, they would go on to 18 points
            ' and 36 pixels.
            FunctionsResolution.ResizeFormResolution(lForm, 150)
            Assert.Equal(12.0F, lMenu.Font.Size)
            Assert.Equal(New Size(24, 24), lMenu.ImageScalingSize)
        End Using
    End Sub

    ' A form holding a grid with three columns and three rows, the second one selected.
    Private Shared Function GridForm(ByRef grid As DataGridViewPlus) As Form
        Dim lForm As New Form With {.Name = "frmWinFormTests", .Text = "Waypoints"}
        ' Each call gives the grid a fresh name, so the layout saved by one test is not read by
        ' another.
        grid = New DataGridViewPlus With {.Name = "grd" & Guid.NewGuid().ToString("N"), .Dock = DockStyle.Fill, .AllowUserToAddRows = True}
        grid.Columns.Add("colName", "Name")
        grid.Columns.Add("colEle", "Elevation")
        grid.Columns.Add("colNote", "Note")
        ' "B & C" carries an ampersand so the HTML export's escaping can be checked.
        grid.Rows.Add("A", "100", "x")
        grid.Rows.Add("B & C", "200", "y")
        grid.Rows.Add("D", "300", "z")
        lForm.Controls.Add(grid)
        lForm.Show()
        ' Showing the form selects a cell. The selection is cleared first, so only cell 0 of row 1
        ' ends up selected.
        grid.ClearSelection()
        grid.Rows(1).Cells(0).Selected = True
        Return lForm
    End Function

    <Fact>
    Public Sub GridExportWritesTheChosenColumnsRowsTitleAndFormat()
        Dim lGrid As DataGridViewPlus = Nothing
        Using lForm As Form = GridForm(lGrid), lTimer As New Timer With {.Interval = 200}
            ' Answers the dialogs as a user would: HTML, selected rows, without the Note column, then the
            ' file dialog's default button.
            AddHandler lTimer.Tick,
                Sub()
                    ' The open forms are copied with ToList because PerformClick closes forms
                    ' while the loop runs.
                    For Each lOpen As Form In Application.OpenForms.Cast(Of Form)().ToList()
                        If TypeOf lOpen Is frmGridExportOptions Then
                            Dim lFind = Function(n As String) lOpen.Controls.Find(n, True)(0)
                            ' Item 2 is the third column, Note.
                            DirectCast(lFind("chkGridColumn"), CheckedListBox).SetItemChecked(2, False)
                            DirectCast(lFind("optHtml"), RadioButton).Checked = True
                            DirectCast(lFind("optSelectedRows"), RadioButton).Checked = True
                            DirectCast(lFind("txtTitle"), TextBox).Text = "Selected waypoints"
                            DirectCast(lFind("cmdAccept"), Button).PerformClick()
                        ElseIf lOpen IsNot lForm AndAlso lOpen.AcceptButton IsNot Nothing Then
                            lOpen.AcceptButton.PerformClick()
                        End If
                    Next
                End Sub
            lTimer.Start()

            ' Export blocks while its modal dialogs are open, and the timer answers them. It
            ' returns the path it wrote, which is checked and deleted below.
            Dim lFile As String = lGrid.Export()
            lTimer.Stop()
            Try
                Assert.EndsWith(".htm", lFile)
                Dim lHtml As String = File.ReadAllText(lFile)
                Assert.Contains("<h1>Selected waypoints</h1>", lHtml)
                Assert.Contains("<tr><th>Name</th><th>Elevation</th></tr>", lHtml)
                Assert.Contains("<tr><td>B &amp; C</td><td>200</td></tr>", lHtml)
                ' Row A must be absent because only row 1 was selected.
                Assert.DoesNotContain("<td>A</td>", lHtml)
                Assert.DoesNotContain("Note", lHtml)
            Finally
                File.Delete(lFile)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub GridLayoutComesBackAsSavedAndAMissingLayoutChangesNothing()
        Dim lGrid As DataGridViewPlus = Nothing
        Using lForm As Form = GridForm(lGrid)
            ' The order starts as colName, colEle, colNote. Moving colNote to 0 gives
            ' "colNote,colName,colEle", the order saved below. The later moves give
            ' "colEle,colName,colNote".
            Dim lOrder = Function() String.Join(",", lGrid.Columns.Cast(Of DataGridViewColumn)().OrderBy(Function(c) c.DisplayIndex).Select(Function(c) c.Name))
            lGrid.Columns("colNote").DisplayIndex = 0
            lGrid.Columns("colEle").Visible = False
            lGrid.Columns("colName").Width = 150
            Dim lSavedOrder As String = lOrder()
            lGrid.SaveLayout("")

            lGrid.Columns("colNote").DisplayIndex = 2
            lGrid.Columns("colName").DisplayIndex = 1
            lGrid.Columns("colEle").Visible = True
            lGrid.Columns("colName").Width = 60
            Assert.NotEqual(lSavedOrder, lOrder())
            ' Loading the layout named Factory returns False and changes nothing, so the width
            ' stays at 60.
            Assert.False(lGrid.LoadLayout("Factory"))
            Assert.Equal(60, lGrid.Columns("colName").Width)

            ' Loading the layout saved under the empty name brings back the order, the hidden
            ' column and the width.
            Assert.True(lGrid.LoadLayout(""))
            Assert.Equal(lSavedOrder, lOrder())
            Assert.False(lGrid.Columns("colEle").Visible)
            Assert.Equal(150, lGrid.Columns("colName").Width)
        End Using
    End Sub

    <Fact>
    Public Sub FormLayoutIsSavedAfterADamagedLayoutFile()
        Using lForm As New FormPlus With {.Name = "frm" & Guid.NewGuid().ToString("N")}
            ' A text that is not a layout is written where the test expects this form's layout
            ' file, in the application's local user data folder.
            File.WriteAllText(Path.Combine(Application.LocalUserAppDataPath, lForm.Name & ".xml"), "no layout")
            ' The damaged file makes LoadLayout return False. The SaveLayout below must still
            ' write a layout that can be read back.
            Assert.False(lForm.LoadLayout())
            lForm.Size = New Size(321, 234)
            lForm.SaveLayout()
            lForm.Size = New Size(200, 200)
            Assert.True(lForm.LoadLayout())
            Assert.Equal(New Size(321, 234), lForm.Size)
        End Using
    End Sub

End Class
