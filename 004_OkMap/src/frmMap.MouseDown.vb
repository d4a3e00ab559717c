' Turns a mouse press on the map canvas into a map action. The click is first converted into
' scroll-adjusted canvas and raster coordinates. A fixed sequence of branches is then tried: tile
' toggling, the middle-click object menu, zoom box, crop box, edge scrolling, selection,
' georeferencing, the creation tools and the measurement tools. A branch that acts ends the
' handler, so the order of the checks sets precedence. Branches share form fields such as
' mAnnotationsCurrent and the modifier flags, plus collections held in App. Redraw flags chosen by
' a branch reach DrawLayers in the Finally block, which runs on every exit path.
Imports System.Drawing.Drawing2D
Imports Cartography
Imports Cartography.Constants
Imports Cartography.Functions
Imports Cartography.FunctionsCoord
Imports Cartography.FunctionsEle
Imports Cartography.FunctionsGpx
Imports Cartography.FunctionsMap
Imports Cartography.FunctionsMapCoord
Imports Cartography.FunctionsTop
Imports Cartography.FunctionsVect
Imports Cartography.XsdGpx
Imports Cartography.XsdGpxOkmap
Imports Cartography.XsdToponyms
Imports ImgFreeimage
Imports Microsoft.Web.WebView2.Core
Imports Microsoft.Web.WebView2.WinForms
Imports Newtonsoft.Json
Imports OziExplorer
Imports WeifenLuo.WinFormsUI.Docking
Imports WinForm

Partial Public Class frmMap

  Inherits DockContent

#Region " eventi Map"

  ''' <summary>
  ''' Handles every button press on picImage. Control runs top to bottom through mutually exclusive
  ''' branches, and the first one whose condition holds does its work and leaves with Exit Sub. For
  ''' example, a Control plus left click on the Tiling tab never reaches the selection or creation
  ''' tools. Coordinates arrive in client pixels in e and are combined with the current scroll
  ''' offset and mZoomFact before any branch runs.
  ''' </summary>
  Private Sub picImage_MouseDown(sender As Object, e As MouseEventArgs) Handles picImage.MouseDown

    ' Redraw flags for the layers passed to DrawLayers in Finally. They start False, and only the
    ' tiling branch, edge scrolling in non-web views and the icon, comment and pie tools set any
    ' of them. Every other exit still calls DrawLayers, but with all seven flags False.
    Dim flDrawArea As Boolean = False
    Dim flDrawVect As Boolean = False
    Dim flDrawPoints As Boolean = False
    Dim flDrawGpx As Boolean = False
    Dim flDrawToponyms As Boolean = False
    Dim flDrawTiling As Boolean = False
    Dim flDrawCoo As Boolean = False

    Try

      ' Exit Sub inside Try still runs the Finally block, so DrawLayers is called even when no map
      ' is loaded.
      If IsNothing(mMap) Then Exit Sub

      ' Saved before any branch, so the field holds the pressed button even when the handler
      ' leaves early.
      mButton = e.Button

      '   Posizione cursore nelle coordinate raster 
      Dim curMousePosRasterPoint As New Point
      ' curMousePosPoint is the click in scrolled canvas pixels, and curMousePosRasterPoint is
      ' that point divided by mZoomFact. In the vectorial view only the canvas point is filled,
      ' from mVectMapScrollPix, and the raster point stays at (0, 0). Example: scroll X 400, e.X
      ' 100 and mZoomFact 2 give canvas X 500 and raster X 250.
      Dim curMousePosPoint As New Point

      If mVisualization = App.eVisType.VectorialMap Then
        curMousePosPoint = New Point(mVectMapScrollPix.X + e.X, mVectMapScrollPix.Y + e.Y)
      Else
        curMousePosPoint = New Point(picImage.ScrollPosition.X + e.X, picImage.ScrollPosition.Y + e.Y)
        curMousePosRasterPoint = New Point(CInt((picImage.ScrollPosition.X + e.X) / mZoomFact), CInt((picImage.ScrollPosition.Y + e.Y) / mZoomFact))
      End If

      '    Dimensione immagine            
      Dim imgSize As Size
      ' Image extent used by the edge-scroll test. The vectorial view takes mVectMapSizePix, and
      ' the other views take the size reported by picImage.
      If mVisualization = App.eVisType.VectorialMap Then
        imgSize = New Size(mVectMapSizePix.Width, mVectMapSizePix.Height)
      Else
        imgSize = New Size(picImage.ImageSize.Width, picImage.ImageSize.Height)
      End If

      '    Posizione bottom left e right bottom dell'immagine            
      Dim scrollPosRightBottom As Size
      ' Far corner of the visible area. Outside the vectorial view, scroll offset plus canvas size
      ' is divided by mZoomFact and rounded when stored in the integer Size. Example: scroll X
      ' 300, width 800 and zoom 2 give (300 + 800 + 0.5) / 2 = 550.25, stored as 550.
      If mVisualization = App.eVisType.VectorialMap Then
        scrollPosRightBottom = New Size(mVectMapScrollPix.X + picImage.Width, mVectMapScrollPix.Y + picImage.Height)
      Else
        scrollPosRightBottom = New Size((picImage.ScrollPosition.X + picImage.Width + 0.5) / mZoomFact, (picImage.ScrollPosition.Y + picImage.Height + 0.5) / mZoomFact)
      End If
      ' Near corner of the visible area, that is the scroll offset, divided by mZoomFact outside
      ' the vectorial view. A value above zero means the view can still move left or up.
      Dim scrollPosBottomLeft As Point
      If mVisualization = App.eVisType.VectorialMap Then
        scrollPosBottomLeft = New Point(mVectMapScrollPix.X, mVectMapScrollPix.Y)
      Else
        scrollPosBottomLeft = New Point(picImage.ScrollPosition.X / mZoomFact, picImage.ScrollPosition.Y / mZoomFact)
      End If

      '    Posizione corrente del mouse e cursore
      mCurrentMouse = New Point(e.X, e.Y)
      ' mCurrentMouse keeps client coordinates, which LPixToDist turns into map meters further
      ' down. mCurrentCursor keeps the screen position from Cursor.Position.
      mCurrentCursor = Cursor.Position

      ' Objects under the click, capped by cMaxContextSubItem. The middle-click menu is built from
      ' this list, and the icon, comment and pie tools replace its content with the object they
      ' just created.
      mAnnotationsCurrent = GetAnnotationsCurrent(e.X, e.Y, cMaxContextSubItem)

      '   Disegna tessere in output tiling        
      If pnlMapTiling.Visible AndAlso tabControls.SelectedTab.Name = pagTiling.Name AndAlso e.Button = MouseButtons.Left AndAlso mControl _
          AndAlso cboTilOutput.Text <> "OruxMaps" AndAlso cboTilOutput.Text <> "CompeGPS TwoNav" Then
        ' Tile toggling runs only when the tiling panel is shown, the Tiling tab is active,
        ' Control is held with a left click, and the output format is neither of the two excluded
        ' by name. A click beyond the image extent is ignored.
        If curMousePosRasterPoint.X > imgSize.Width Or curMousePosRasterPoint.Y > imgSize.Height Then Exit Sub
        ' Row-major tile number, 1-based: the raster point is scaled by the trkTilImgScale
        ' percentage, divided by the tile size and floored. Example: raster (1000, 700), scale 50,
        ' tiles 256 x 256 and 4 tiles across give row floor(350 / 256) = 1 and column floor(500 /
        ' 256) = 1, so idx = 1 * 4 + 1 + 1 = 6 and mTilesSelected(5) is toggled. Non-numeric text
        ' in the size or count fields makes CInt throw, which reaches the Catch.
        Dim idx As Integer = (CInt(Math.Floor(curMousePosRasterPoint.Y * trkTilImgScale.Value / 100 / CInt(txtTilHeight.Text))) * CInt(lblTilesNumWidth.Text)) _
              + CInt(Math.Floor(curMousePosRasterPoint.X * trkTilImgScale.Value / 100 / CInt(txtTilWidth.Text))) + 1
        ' Only the upper bound is checked. A valid index flips that tile between selected and not
        ' selected.
        If idx - 1 < mTilesSelected.Count Then mTilesSelected(idx - 1) = Not mTilesSelected(idx - 1)
        flDrawTiling = True

        ' Leaving here still redraws, with only flDrawTiling set.
        Exit Sub
      End If

      '    Click pulsante centrale : menù oggetti
      Dim i As Integer
      Dim annotation As Annotation
      ' A middle click over at least one object builds ContextMenu2 from mAnnotationsCurrent. This
      ' branch does not exit; control falls to the left-button test below, which then ends the
      ' handler for the middle click.
      If e.Button = Windows.Forms.MouseButtons.Middle AndAlso mAnnotationsCurrent IsNot Nothing AndAlso mAnnotationsCurrent.Count > 0 _
                Then

        ' The top-level items of ContextMenu2 are a fixed pool reused on every click. All of them
        ' are blanked, hidden and stripped of sub-items, so no entry from an earlier click
        ' remains.
        For Each menuItem As ToolStripMenuItem In ContextMenu2.Items
          menuItem.Text = ""
          menuItem.Tag = Nothing
          menuItem.Visible = False
          menuItem.DropDownItems.Clear()
        Next
        ' Index of the last filled top-level item. It starts at -1 and is shared by waypoints and
        ' photos, so the n-th such annotation fills item n-1 whatever its position in the list.
        ' Other annotation types get no entry.
        Dim cntWaypoint As Integer = -1
        Dim menuItemSub0, menuItemSub1, menuItemSub2, menuItemSub3, menuItemSub4, menuItemSub5, menuItemSub6, menuItemSub7, menuItemSub8, _
            menuItemSub9, menuItemSub10, menuItemSub11, menuItemSub12, menuItemSub13 As ToolStripMenuItem

        ' i is the position in mAnnotationsCurrent. It is stored in the Tag of the entry and of
        ' each sub-item so the shared click handlers can find the annotation. The creation tools
        ' use the same convention when they call cmnObjModifySubItem_Click with Tag 0.
        For i = 0 To mAnnotationsCurrent.Count - 1
          annotation = mAnnotationsCurrent.Item(i)

          Select Case annotation.type
            Case AnnotationType.waypoint
              cntWaypoint += 1
              ' ContextMenu2.Items(cntWaypoint) has to exist, so the size of the pooled item list
              ' bounds how many waypoint and photo entries can be listed.
              Dim menuItem As ToolStripMenuItem = ContextMenu2.Items(cntWaypoint)
              menuItem.Text = annotation.name
              menuItem.Tag = i
              menuItem.Visible = True

              ' Sub-items are created fresh for each waypoint entry, because the earlier
              ' DropDownItems.Clear() dropped the previous ones together with their handlers.
              menuItemSub0 = New ToolStripMenuItem
              menuItemSub1 = New ToolStripMenuItem
              menuItemSub2 = New ToolStripMenuItem
              menuItemSub3 = New ToolStripMenuItem
              menuItemSub4 = New ToolStripMenuItem
              menuItemSub5 = New ToolStripMenuItem
              menuItemSub6 = New ToolStripMenuItem
              menuItemSub7 = New ToolStripMenuItem
              menuItemSub8 = New ToolStripMenuItem
              menuItemSub9 = New ToolStripMenuItem
              menuItemSub10 = New ToolStripMenuItem
              menuItemSub11 = New ToolStripMenuItem
              menuItemSub12 = New ToolStripMenuItem
              menuItemSub13 = New ToolStripMenuItem

              ' Texts come from the message resources. Images come from imgMap, and the colours
              ' are copied from ContextMenu2 so the submenu matches the menu.
              menuItemSub0.Text = My.Resources.Messages.MenuSelect
              menuItemSub1.Text = My.Resources.Messages.MenuInfo
              menuItemSub2.Text = My.Resources.Messages.MenuModify
              menuItemSub3.Text = My.Resources.Messages.MenuDelete
              menuItemSub4.Text = My.Resources.Messages.MenuSetDescription
              menuItemSub5.Text = My.Resources.Messages.MenuSetDemAltitude
              menuItemSub6.Text = My.Resources.Messages.MenuOpenFileOrVisitLink
              menuItemSub7.Text = My.Resources.Messages.MenuMove
              menuItemSub8.Text = My.Resources.Messages.MenuMoveLab
              menuItemSub9.Text = My.Resources.Messages.MenuHide
              menuItemSub10.Text = My.Resources.Messages.MenuGenerate
              menuItemSub11.Text = My.Resources.Messages.MenuNavigate
              menuItemSub12.Text = My.Resources.Messages.MenuSendPositionOkMap
              menuItemSub13.Text = My.Resources.Messages.MenuSendPositionWeb

              menuItemSub0.Image = Global.My.Resources.imgMap.ContextSelect
              menuItemSub1.Image = Global.My.Resources.imgMap.ContextInfo
              menuItemSub2.Image = Global.My.Resources.imgMap.ContextModify
              menuItemSub3.Image = Global.My.Resources.imgMap.ContextDelete
              menuItemSub4.Image = Global.My.Resources.imgMap.ContextInfoLoc
              menuItemSub5.Image = Global.My.Resources.imgMap.ContextSetDem
              menuItemSub6.Image = Global.My.Resources.imgMap.ContextOpen
              menuItemSub7.Image = Global.My.Resources.imgMap.ContextMove
              menuItemSub8.Image = Global.My.Resources.imgMap.ContextMoveLab
              menuItemSub9.Image = Global.My.Resources.imgMap.ContextHide
              menuItemSub10.Image = Global.My.Resources.imgMap.ContextGenerateWpt
              menuItemSub11.Image = Global.My.Resources.imgMap.ContextNavigate
              menuItemSub12.Image = Global.My.Resources.imgMap.ContextSendToServer
              menuItemSub13.Image = Global.My.Resources.imgMap.ContextSendToServer

              menuItemSub0.BackColor = ContextMenu2.BackColor
              menuItemSub1.BackColor = ContextMenu2.BackColor
              menuItemSub2.BackColor = ContextMenu2.BackColor
              menuItemSub3.BackColor = ContextMenu2.BackColor
              menuItemSub4.BackColor = ContextMenu2.BackColor
              menuItemSub5.BackColor = ContextMenu2.BackColor
              menuItemSub6.BackColor = ContextMenu2.BackColor
              menuItemSub7.BackColor = ContextMenu2.BackColor
              menuItemSub8.BackColor = ContextMenu2.BackColor
              menuItemSub9.BackColor = ContextMenu2.BackColor
              menuItemSub10.BackColor = ContextMenu2.BackColor
              menuItemSub11.BackColor = ContextMenu2.BackColor
              menuItemSub12.BackColor = ContextMenu2.BackColor
              menuItemSub13.BackColor = ContextMenu2.BackColor

              menuItemSub0.ForeColor = ContextMenu2.ForeColor
              menuItemSub1.ForeColor = ContextMenu2.ForeColor
              menuItemSub2.ForeColor = ContextMenu2.ForeColor
              menuItemSub3.ForeColor = ContextMenu2.ForeColor
              menuItemSub4.ForeColor = ContextMenu2.ForeColor
              menuItemSub5.ForeColor = ContextMenu2.ForeColor
              menuItemSub6.ForeColor = ContextMenu2.ForeColor
              menuItemSub7.ForeColor = ContextMenu2.ForeColor
              menuItemSub8.ForeColor = ContextMenu2.ForeColor
              menuItemSub9.ForeColor = ContextMenu2.ForeColor
              menuItemSub10.ForeColor = ContextMenu2.ForeColor
              menuItemSub11.ForeColor = ContextMenu2.ForeColor
              menuItemSub12.ForeColor = ContextMenu2.ForeColor
              menuItemSub13.ForeColor = ContextMenu2.ForeColor

              menuItemSub0.Tag = i
              menuItemSub1.Tag = i
              menuItemSub2.Tag = i
              menuItemSub3.Tag = i
              menuItemSub4.Tag = i
              menuItemSub5.Tag = i
              menuItemSub6.Tag = i
              menuItemSub7.Tag = i
              menuItemSub8.Tag = i
              menuItemSub9.Tag = i
              menuItemSub10.Tag = i
              menuItemSub11.Tag = i
              menuItemSub12.Tag = i
              menuItemSub13.Tag = i

              ' The open-file-or-link action is shown but disabled when the waypoint has no file
              ' or link.
              If annotation.fileOrLink = "" Then menuItemSub6.Enabled = False

              ' Fourteen actions in five groups split by separators: select/info/modify/delete,
              ' description/DEM altitude/open, move/move label/hide, generate, and navigate plus
              ' the two send-position actions.
              menuItem.DropDownItems.Add(menuItemSub0)
              menuItem.DropDownItems.Add(menuItemSub1)
              menuItem.DropDownItems.Add(menuItemSub2)
              menuItem.DropDownItems.Add(menuItemSub3)
              menuItem.DropDownItems.Add(New ToolStripSeparator)
              menuItem.DropDownItems.Add(menuItemSub4)
              menuItem.DropDownItems.Add(menuItemSub5)
              menuItem.DropDownItems.Add(menuItemSub6)
              menuItem.DropDownItems.Add(New ToolStripSeparator)
              menuItem.DropDownItems.Add(menuItemSub7)
              menuItem.DropDownItems.Add(menuItemSub8)
              menuItem.DropDownItems.Add(menuItemSub9)
              menuItem.DropDownItems.Add(New ToolStripSeparator)
              menuItem.DropDownItems.Add(menuItemSub10)
              menuItem.DropDownItems.Add(New ToolStripSeparator)
              menuItem.DropDownItems.Add(menuItemSub11)
              menuItem.DropDownItems.Add(menuItemSub12)
              menuItem.DropDownItems.Add(menuItemSub13)

              AddHandler menuItemSub0.Click, AddressOf cmnObjSelectSubItem_Click
              AddHandler menuItemSub1.Click, AddressOf cmnObjInfoSubItem_Click
              AddHandler menuItemSub2.Click, AddressOf cmnObjModifySubItem_Click
              AddHandler menuItemSub3.Click, AddressOf cmnObjDeleteSubItem_Click
              AddHandler menuItemSub4.Click, AddressOf cmnObjSetDescriptionSubItem_Click
              AddHandler menuItemSub5.Click, AddressOf cmnObjSetDemAltitudeSubItem_Click
              AddHandler menuItemSub6.Click, AddressOf cmnObjOpenFileOrLinkSubItem_Click
              AddHandler menuItemSub7.Click, AddressOf cmnObjMoveSubItem_Click
              AddHandler menuItemSub8.Click, AddressOf cmnObjMoveLabSubItem_Click
              AddHandler menuItemSub9.Click, AddressOf cmnObjHideSubItem_Click
              AddHandler menuItemSub10.Click, AddressOf cmnObjGenerateWptSubItem_Click
              ' Generate has two handlers on the same item, the waypoint generator and the track
              ' generator, so one click runs both in the order they were attached.
              AddHandler menuItemSub10.Click, AddressOf cmnObjGenerateTrkSubItem_Click
              AddHandler menuItemSub11.Click, AddressOf cmnObjNavigateSubItem_Click
              AddHandler menuItemSub12.Click, AddressOf cmnObjSendPositionOkMapSubItem_Click
              AddHandler menuItemSub13.Click, AddressOf cmnObjSendPositionWebSubItem_Click


            ' Photos get a shorter submenu of info, modify and open, and open is never disabled
            ' for them.
            Case AnnotationType.photo
              cntWaypoint += 1
              Dim menuItem As ToolStripMenuItem = ContextMenu2.Items(cntWaypoint)
              menuItem.Text = annotation.name
              menuItem.Tag = i
              menuItem.Visible = True

              menuItemSub1 = New ToolStripMenuItem
              menuItemSub2 = New ToolStripMenuItem
              menuItemSub6 = New ToolStripMenuItem

              menuItemSub1.Text = My.Resources.Messages.MenuInfo
              menuItemSub2.Text = My.Resources.Messages.MenuModify
              menuItemSub6.Text = My.Resources.Messages.MenuOpenFileOrVisitLink

              menuItemSub1.Image = Global.My.Resources.imgMap.ContextInfo
              menuItemSub2.Image = Global.My.Resources.imgMap.ContextModify
              menuItemSub6.Image = Global.My.Resources.imgMap.ContextOpen

              menuItemSub1.BackColor = ContextMenu2.BackColor
              menuItemSub2.BackColor = ContextMenu2.BackColor
              menuItemSub6.BackColor = ContextMenu2.BackColor

              menuItemSub1.ForeColor = ContextMenu2.ForeColor
              menuItemSub2.ForeColor = ContextMenu2.ForeColor
              menuItemSub6.ForeColor = ContextMenu2.ForeColor

              menuItemSub1.Tag = i
              menuItemSub2.Tag = i
              menuItemSub6.Tag = i

              menuItem.DropDownItems.Add(menuItemSub1)
              menuItem.DropDownItems.Add(menuItemSub2)
              menuItem.DropDownItems.Add(menuItemSub6)

              AddHandler menuItemSub1.Click, AddressOf cmnObjInfoSubItem_Click
              AddHandler menuItemSub2.Click, AddressOf cmnObjModifySubItem_Click
              AddHandler menuItemSub6.Click, AddressOf cmnObjOpenFileOrLinkSubItem_Click

          End Select
        Next
        ' cntWaypoint starts at -1, so the menu opens when at least one waypoint or photo
        ' entry was filled.
        If cntWaypoint >= 0 Then
          ContextMenu2.Show(Windows.Forms.Cursor.Position)
        End If
      End If

      ' Everything below handles the left button only. Right and middle clicks end here, after the
      ' menu above has been shown.
      If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub

      '   Zoom 
      If mAlt Then
        ' With Alt held, a zoom rectangle starts at the click in client pixels with zero size; its
        ' extent is not set in this handler.
        mZoomArea = New Rectangle(e.X, e.Y, 0, 0)
        Exit Sub
      End If

      '   Se la tab attiva è il croppaggio imposta i valori del rettangolo 
      If pnlMapTiling.Visible AndAlso tabControls.SelectedTab.Name = pagCrop.Name AndAlso mControl Then
        ' Crop start needs the tiling panel shown, the Crop tab active and Control held. The flag
        ' is cleared first, so a click outside the map leaves no active crop area. The bound check
        ' converts the click to image pixels with the picture box scroll offset and mZoomFact
        ' before comparing it with mMap.size.
        mFlCropArea = False
        If (e.X + picImage.ScrollPosition.X) / mZoomFact > mMap.size.width Or _
                  (e.Y + picImage.ScrollPosition.Y) / mZoomFact > mMap.size.height Then Exit Sub
        mFlCropArea = True
        ' The rectangle starts in client pixels with zero size. CalcCropAreaAbs derives
        ' mCropAreaAbs from it, and its left and top fill the numeric fields while width and
        ' height stay blank.
        mCropAreaRel = New Rectangle(e.X, e.Y, 0, 0)
        CalcCropAreaAbs()
        numCroImgLeft.Text = mCropAreaAbs.X
        numCroImgTop.Text = mCropAreaAbs.Y
        numCroImgWidth.Text = ""
        numCroImgHeight.Text = ""

        SetControlsMapTiling(True)

        Exit Sub
      End If

      '    Se il mouse è posizionato sui margini del canvas scrolla la mappa 
      Dim moveStep As Integer
      ' Edge scrolling: a click within cMarginMove pixels of a canvas border moves the map by
      ' cStepMapMove, or by cStepMapMoveShift with Shift held. Corners are tested before single
      ' edges, so a corner click moves diagonally.
      Select Case mVisualization
        Case App.eVisType.WebMap
          '   Web map : mappa con scroll infinito
          If e.X <= cMarginMove Or e.Y <= cMarginMove Or
                    e.X >= picImage.Width - cMarginMove Or e.Y >= picImage.Height - cMarginMove Then
            moveStep = cStepMapMove
            If mShift Then moveStep = cStepMapMoveShift
            If e.Y <= cMarginMove And e.X <= cMarginMove Then
              MapMove(-moveStep, -moveStep)
            ElseIf e.Y <= cMarginMove And e.X >= picImage.Width - cMarginMove Then
              MapMove(moveStep, -moveStep)
            ElseIf e.Y >= picImage.Height - cMarginMove And e.X >= picImage.Width - cMarginMove Then
              MapMove(moveStep, moveStep)
            ElseIf e.Y >= picImage.Height - cMarginMove And e.X <= cMarginMove Then
              MapMove(-moveStep, moveStep)
            ElseIf e.X <= cMarginMove Then
              MapMove(-moveStep, 0)
            ElseIf e.Y <= cMarginMove Then
              MapMove(0, -moveStep)
            ElseIf e.X >= picImage.Width - cMarginMove Then
              MapMove(moveStep, 0)
            ElseIf e.Y >= picImage.Height - cMarginMove Then
              MapMove(0, moveStep)
            End If
            ' After MapMove the web view is recentred from mWebMapClon, mWebMapClat and
            ' mWebMapZoom. No image-extent test applies to this view, and the handler exits with
            ' no redraw flag set.
            WebMapCenterZoom(mWebMapClon, mWebMapClat, mWebMapZoom)
            Exit Sub
          End If
        ' Other views scroll only toward a side where image remains. Moving left or up needs a
        ' positive scroll offset, and moving right or down needs the image extent to exceed the
        ' visible far corner. Example: with an image 2000 wide and the visible far X at 1800, a
        ' right-border click moves right. At 2000 it does nothing here and falls through to the
        ' tools below.
        Case Else
          '    Altre visualizzazioni 
          If e.X <= cMarginMove And scrollPosBottomLeft.X > 0 Or e.Y <= cMarginMove And scrollPosBottomLeft.Y > 0 _
                    Or e.X >= picImage.Width - cMarginMove And imgSize.Width > scrollPosRightBottom.Width _
                    Or e.Y >= picImage.Height - cMarginMove And imgSize.Height > scrollPosRightBottom.Height Then
            moveStep = cStepMapMove
            If mShift Then moveStep = cStepMapMoveShift
            ' A corner moves diagonally only when both of its sides can scroll; otherwise the
            ' single-edge tests below pick the axis that can. Example: a top-left corner click
            ' with X scroll 0 and Y scroll 50 moves only up.
            If e.Y <= cMarginMove And scrollPosBottomLeft.Y > 0 And e.X <= cMarginMove And scrollPosBottomLeft.X > 0 Then
              MapMove(-moveStep, -moveStep)
            ElseIf e.Y <= cMarginMove And scrollPosBottomLeft.Y > 0 _
                And e.X >= picImage.Width - cMarginMove And imgSize.Width > scrollPosRightBottom.Width Then
              MapMove(moveStep, -moveStep)
            ElseIf e.Y >= picImage.Height - cMarginMove And imgSize.Height > scrollPosRightBottom.Height _
                And e.X >= picImage.Width - cMarginMove And imgSize.Width > scrollPosRightBottom.Width Then
              MapMove(moveStep, moveStep)
            ElseIf e.Y >= picImage.Height - cMarginMove And imgSize.Height > scrollPosRightBottom.Height _
                And e.X <= cMarginMove And scrollPosBottomLeft.X > 0 Then
              MapMove(-moveStep, moveStep)
            ElseIf e.X <= cMarginMove And scrollPosBottomLeft.X > 0 Then
              MapMove(-moveStep, 0)
            ElseIf e.Y <= cMarginMove And scrollPosBottomLeft.Y > 0 Then
              MapMove(0, -moveStep)
            ElseIf e.X >= picImage.Width - cMarginMove And imgSize.Width > scrollPosRightBottom.Width Then
              MapMove(moveStep, 0)
            ElseIf e.Y >= picImage.Height - cMarginMove And imgSize.Height > scrollPosRightBottom.Height Then
              MapMove(0, moveStep)
            End If
            ' Scrolling sets every redraw flag, so Finally redraws all layers at the new position.
            frmMdi.SetMenuMdi(True)
            flDrawArea = True
            flDrawVect = True
            flDrawPoints = True
            flDrawGpx = True
            flDrawToponyms = True
            flDrawTiling = True
            flDrawCoo = True
            Exit Sub
          End If

      End Select

      '   Selezione oggetti immagine 
      If mView.ToolSelected = App.ToolType.Selection Then
        ' With the selection tool, Shift or the rectangle-select menu starts a selection rectangle.
        ' Otherwise any previous rectangle is cleared.
        If mShift Or frmMdi.mnuToolSelectRect.Checked Then
          mSelArea = New Rectangle(e.X, e.Y, 0, 0)
          ' mSelAreaSpecified records whether mSelArea holds a started rectangle or the empty one
          ' set in the other branch.
          mSelAreaSpecified = True
        Else
          mSelArea = New Rectangle
          mSelAreaSpecified = False
        End If
        Exit Sub
      End If

      '   Point georeferenziamento immagine:        
      If mView.ToolSelected = App.ToolType.NewGeorefPoint Then
        ' Georeferencing: cboPoint holds the 1-based number of the control point to place. The
        ' click, converted to image pixels by dividing the scrolled canvas point by mZoomFact,
        ' becomes that point's x and y. With no point chosen nothing changes, and non-numeric text
        ' makes CInt throw.
        If cboPoint.Text <> "" Then
          Dim idxGrefpntCollection As Integer = CInt(cboPoint.Text) - 1
          mMap.gref.grefpntCollection(idxGrefpntCollection).x = CInt(curMousePosPoint.X / mZoomFact)
          mMap.gref.grefpntCollection(idxGrefpntCollection).y = CInt(curMousePosPoint.Y / mZoomFact)
          lblXYcoord.Text = mMap.gref.grefpntCollection(idxGrefpntCollection).x.ToString + " x " +
                    mMap.gref.grefpntCollection(idxGrefpntCollection).y.ToString
        End If
        Exit Sub
      End If

      ' Calibration views stop here, so no map object, GPX item or measurement is created while
      ' calibrating.
      If mVisualization = App.eVisType.CalibrateNewMap Or mVisualization = App.eVisType.CalibrateMap Then
        Exit Sub
      End If

      '   Click sulla mappa
      Dim coordMeters As New CartMeters(LPixToDist(mCurrentMouse).X, LPixToDist(mCurrentMouse).Y, 0) '    Coordinate utm 
      ' The click goes from client pixels to projected meters through LPixToDist, then through the
      ' map's inverse projection to geographic radians in the map datum. The tools below that need
      ' geographic coordinates test coordGeo for Nothing and do nothing when it is absent.
      Dim coordGeo As GeoCoordRad = coordMeters.ProjectionInverse(mMapDatum, mMap.projectionPreset.projection) ' Coordinate geografiche

      '    Nuova icona
      If mView.ToolSelected = App.ToolType.NewMapIcon Then
        ' The new icon is appended at the end of iconCollection, so index1 = Count - 1 points to
        ' it. mAnnotationsCurrent is cut down to that single entry, so the dummy menu item with
        ' Tag 0 makes cmnObjModifySubItem_Click open the editor for the new icon at once.
        Dim mNewIcon As New XsdMap.iconType
        mNewIcon.x = coordMeters.X
        mNewIcon.y = coordMeters.Y
        mNewIcon.visible = True
        mMap.vect.iconCollection.Add(mNewIcon)
        ' SetVectBounds recomputes the map's vector extent after the addition, and mFlModMap marks
        ' the map as changed.
        SetVectBounds(mMap)
        mFlModMap = True
        frmMdi.SetMenuMdi(True)
        flDrawVect = True
        If mAnnotationsCurrent Is Nothing Then
          mAnnotationsCurrent = New List(Of Annotation)
        Else
          mAnnotationsCurrent.Clear()
        End If
        mAnnotationsCurrent.Add(New Annotation With {.type = AnnotationType.icon,
              .indexF = -1,
              .index1 = mMap.vect.iconCollection.Count - 1,
              .index2 = -1,
              .index3 = -1,
              .index4 = -1})
        Dim menuItemSub0 As ToolStripMenuItem = New ToolStripMenuItem
        menuItemSub0.Tag = 0
        cmnObjModifySubItem_Click(menuItemSub0, New EventArgs)
        Exit Sub
      End If
      '    Nuovo commento
      If mView.ToolSelected = App.ToolType.NewMapComment Then
        ' Follows the icon pattern: a comment with the default text is appended, made the only
        ' current annotation and opened in the editor.
        Dim mNewComment As New XsdMap.commentType
        mNewComment.desc = My.Resources.Messages.NewMapComment
        mNewComment.x = coordMeters.X
        mNewComment.y = coordMeters.Y
        mNewComment.visible = True
        mMap.vect.commentCollection.Add(mNewComment)
        SetVectBounds(mMap)
        mFlModMap = True
        frmMdi.SetMenuMdi(True)
        flDrawVect = True
        If mAnnotationsCurrent Is Nothing Then
          mAnnotationsCurrent = New List(Of Annotation)
        Else
          mAnnotationsCurrent.Clear()
        End If
        mAnnotationsCurrent.Add(New Annotation With {.type = AnnotationType.comment,
              .indexF = -1,
              .index1 = mMap.vect.commentCollection.Count - 1,
              .index2 = -1,
              .index3 = -1,
              .index4 = -1})
        Dim menuItemSub0 As ToolStripMenuItem = New ToolStripMenuItem
        menuItemSub0.Tag = 0
        cmnObjModifySubItem_Click(menuItemSub0, New EventArgs)
        Exit Sub
      End If

      '    Nuovo vettoriale
      If mView.ToolSelected = App.ToolType.NewPoint Or mView.ToolSelected = App.ToolType.NewMultipoint Or
                mView.ToolSelected = App.ToolType.NewPolyline Or mView.ToolSelected = App.ToolType.NewPolygon Or
                mView.ToolSelected = App.ToolType.NewPie Then
        '    Se non si è creato almeno un tema predefinito ne crea uno
        If mMap.vect.themeCollection.Count = 0 Then
          ' The drawing tools need a theme, so when there is none a visible, selected theme
          ' described as "1" is added.
          Dim themeNew As New XsdMap.themeType
          themeNew.desc = "1"
          themeNew.selected = True
          themeNew.labelvis = True
          themeNew.shapevis = True
          mMap.vect.themeCollection.Add(themeNew)
        End If
        '    Ricerca del tema selezionato 'currentTheme'
        Dim currentTheme As New SelectedTheme
        ' If no theme is selected, the first one is marked selected and the lookup is repeated, so
        ' currentTheme.iThm is valid below.
        currentTheme = GetSelectedThemeNum(mMap)
        If currentTheme.iThm = -1 Then
          mMap.vect.themeCollection(0).selected = True
          currentTheme = GetSelectedThemeNum(mMap)
        End If
        If mView.ToolSelected = App.ToolType.NewPoint Then
          '    Punto
          Dim pnt As New XsdMap.pointType
          pnt.x = coordMeters.X
          pnt.y = coordMeters.Y
          ' A single point goes into the selected theme, and no insertion order applies.
          mMap.vect.themeCollection(currentTheme.iThm).pointsCollection.Add(pnt)
          SetVectBounds(mMap)
          mFlModMap = True
        End If
        If mView.ToolSelected = App.ToolType.NewMultipoint Then
          '    Multipunto
          Dim pnt As New XsdMap.pntType
          ' If no multipoint is selected, an empty selected one is added to the current theme and
          ' the lookup is repeated.
          Dim currentPointColl As SelectedMultipoint = GetSelectedMultipointNum(mMap)
          If currentPointColl.iPnt = -1 Then
            Dim mMultipoint As New XsdMap.multiPointType
            mMultipoint.selected = True
            mMap.vect.themeCollection(currentTheme.iThm).multiPointsCollection.Add(mMultipoint)
            currentPointColl = GetSelectedMultipointNum(mMap)
          End If
          pnt = New XsdMap.pntType
          pnt.x = coordMeters.X
          pnt.y = coordMeters.Y
          pnt.selected = True
          ' The new point goes right after the selected point and becomes selected itself, so
          ' consecutive clicks keep extending from the last one added. Example: with P0, P1, P2
          ' and P1 selected, the new point is inserted at index 2, giving P0, P1, N, P2. If the
          ' selected point is last, or none is selected, the point is appended.
          If currentPointColl.iPnt > -1 Then
            mMap.vect.themeCollection(currentPointColl.iThm).multiPointsCollection.Item(currentPointColl.iMpnt).pointsCollection.Item(currentPointColl.iPnt).selected = False
            If currentPointColl.iPnt <> mMap.vect.themeCollection(currentPointColl.iThm).multiPointsCollection.Item(
                      currentPointColl.iMpnt).pointsCollection.Count - 1 Then
              currentPointColl.iPnt += 1
              mMap.vect.themeCollection(currentPointColl.iThm).multiPointsCollection.Item(
                        currentPointColl.iMpnt).pointsCollection.Insert(currentPointColl.iPnt, pnt)
            Else
              mMap.vect.themeCollection(currentPointColl.iThm).multiPointsCollection.Item(currentPointColl.iMpnt).pointsCollection.Add(pnt)
            End If
          Else
            mMap.vect.themeCollection(currentPointColl.iThm).multiPointsCollection.Item(currentPointColl.iMpnt).pointsCollection.Add(pnt)
          End If
          SetVectBounds(mMap)
          mFlModMap = True
        End If
        If mView.ToolSelected = App.ToolType.NewPolyline Then
          '    Polilinea
          Dim pnt As New XsdMap.pntType
          Dim currentPolyline As SelectedPolyline = GetSelectedPolylineNum(
                    mMap)


          '    Se la polilinea non esiste o è finita si crea una nuova polilinea
          If currentPolyline.iPol = -1 Then
            ' A missing or unselected polyline is replaced by a new selected polyline with one
            ' empty part, so a part exists for the appends below.
            Dim mPolyline As New XsdMap.polyLineType
            Dim mPartPolyline As New XsdMap.partType
            mPolyline.partsCollection.Add(mPartPolyline)
            mPolyline.selected = True
            mMap.vect.themeCollection(currentTheme.iThm).polyLinesCollection.Add(mPolyline)
            currentPolyline = GetSelectedPolylineNum(mMap)
          End If
          pnt = New XsdMap.pntType
          pnt.x = coordMeters.X
          pnt.y = coordMeters.Y
          pnt.selected = True
          ' The point is inserted after the selected point of the selected part unless that point
          ' is the last of the last part. In that case, or when no point is selected, it is
          ' appended to the last part.
          If currentPolyline.iPrt > -1 And currentPolyline.iPnt > -1 Then
            mMap.vect.themeCollection(currentPolyline.iThm).polyLinesCollection.Item(currentPolyline.iPol).partsCollection.Item(
                      currentPolyline.iPrt).pointsCollection.Item(currentPolyline.iPnt).selected = False
            If currentPolyline.iPrt <> mMap.vect.themeCollection(currentPolyline.iThm).polyLinesCollection.Item(
                      currentPolyline.iPol).partsCollection.Count - 1 OrElse currentPolyline.iPnt <> mMap.vect.themeCollection(
                      currentPolyline.iThm).polyLinesCollection.Item(currentPolyline.iPol).partsCollection.Item(currentPolyline.iPrt).pointsCollection.Count - 1 Then
              currentPolyline.iPnt += 1
              mMap.vect.themeCollection(currentPolyline.iThm).polyLinesCollection.Item(
                        currentPolyline.iPol).partsCollection.Item(currentPolyline.iPrt).pointsCollection.Insert(currentPolyline.iPnt, pnt)
            Else
              Dim lastPart As Integer = mMap.vect.themeCollection(currentPolyline.iThm).polyLinesCollection.Item(
                        currentPolyline.iPol).partsCollection.Count - 1
              mMap.vect.themeCollection(currentPolyline.iThm).polyLinesCollection.Item(currentPolyline.iPol).partsCollection.Item(lastPart).Add(pnt)
            End If
          Else

            Dim lastPart As Integer = mMap.vect.themeCollection(currentPolyline.iThm).polyLinesCollection.Item(
                      currentPolyline.iPol).partsCollection.Count - 1
            mMap.vect.themeCollection(currentPolyline.iThm).polyLinesCollection.Item(currentPolyline.iPol).partsCollection.Item(lastPart).Add(pnt)
          End If
          SetVectBounds(mMap)
          mFlModMap = True
        End If


        If mView.ToolSelected = App.ToolType.NewPolygon Then
          '    Poligono
          Dim pnt As New XsdMap.pntType
          Dim currentPolygon As SelectedPolygon = GetSelectedPolygonNum(mMap)

          '    Se il poligono non esiste o è finito si crea un nuovo poligono
          If currentPolygon.iPol = -1 Then
            ' A new polygon starts with one empty part.
            Dim mPolygon As New XsdMap.polygonType
            Dim mPartPolygon As New XsdMap.partType
            mPolygon.partsCollection.Add(mPartPolygon)
            mPolygon.selected = True
            mMap.vect.themeCollection(currentTheme.iThm).polygonsCollection.Add(mPolygon)
            currentPolygon = GetSelectedPolygonNum(mMap)
          End If
          pnt = New XsdMap.pntType
          pnt.x = coordMeters.X
          pnt.y = coordMeters.Y
          pnt.selected = True
          ' Rings are kept closed, with the last point repeating the first point of its part.
          ' Appending moves the closing point to the click and then adds a fresh closing copy. For
          ' example, A, B, A plus a click at C gives A, B, C, A.
          If currentPolygon.iPrt > -1 And currentPolygon.iPnt > -1 Then
            mMap.vect.themeCollection(currentPolygon.iThm).polygonsCollection.Item(currentPolygon.iPol).partsCollection.Item(
                      currentPolygon.iPrt).pointsCollection.Item(
                      currentPolygon.iPnt).selected = False
            If currentPolygon.iPrt <> mMap.vect.themeCollection(currentPolygon.iThm).polygonsCollection.Item(
                      currentPolygon.iPol).partsCollection.Count - 1 OrElse currentPolygon.iPnt <> mMap.vect.themeCollection(
                      currentPolygon.iThm).polygonsCollection.Item(currentPolygon.iPol).partsCollection.Item(currentPolygon.iPrt).pointsCollection.Count - 1 Then
              currentPolygon.iPnt += 1
              mMap.vect.themeCollection(currentPolygon.iThm).polygonsCollection.Item(
                        currentPolygon.iPol).partsCollection.Item(currentPolygon.iPrt).pointsCollection.Insert(currentPolygon.iPnt, pnt)
              If currentPolygon.iPnt = 0 Then
                Dim lastPoint As Integer = mMap.vect.themeCollection(currentPolygon.iThm).polygonsCollection.Item(
                          currentPolygon.iPol).partsCollection.Item(currentPolygon.iPrt).pointsCollection.Count - 1
                mMap.vect.themeCollection(currentPolygon.iThm).polygonsCollection.Item(currentPolygon.iPol).partsCollection.Item(
                          currentPolygon.iPrt).pointsCollection.Item(lastPoint).x = pnt.x
                mMap.vect.themeCollection(currentPolygon.iThm).polygonsCollection.Item(currentPolygon.iPol).partsCollection.Item(
                          currentPolygon.iPrt).pointsCollection.Item(lastPoint).y = pnt.y
              End If
            Else
              Dim lastPart As Integer = mMap.vect.themeCollection(currentPolygon.iThm).polygonsCollection.Item(
                        currentPolygon.iPol).partsCollection.Count - 1
              ' An empty part receives the click and then a closing copy of it, giving A, A, so
              ' the ring is closed from its first click.
              If mMap.vect.themeCollection(currentPolygon.iThm).polygonsCollection.Item(
                        currentPolygon.iPol).partsCollection.Item(lastPart).pointsCollection.Count = 0 Then
                mMap.vect.themeCollection(currentPolygon.iThm).polygonsCollection.Item(currentPolygon.iPol).partsCollection.Item(lastPart).Add(pnt)
              Else

                Dim lastPoint As Integer = mMap.vect.themeCollection(currentPolygon.iThm).polygonsCollection.Item(
                          currentPolygon.iPol).partsCollection.Item(lastPart).pointsCollection.Count - 1
                mMap.vect.themeCollection(currentPolygon.iThm).polygonsCollection.Item(currentPolygon.iPol).partsCollection.Item(
                          lastPart).pointsCollection.Item(lastPoint).x = pnt.x
                mMap.vect.themeCollection(currentPolygon.iThm).polygonsCollection.Item(currentPolygon.iPol).partsCollection.Item(
                          lastPart).pointsCollection.Item(lastPoint).y = pnt.y
              End If

              '    Si aggiunge il primo punto per chiudere il poligono
              pnt = New XsdMap.pntType
              pnt.x = mMap.vect.themeCollection(currentPolygon.iThm).polygonsCollection.Item(currentPolygon.iPol).partsCollection.Item(lastPart).pointsCollection.Item(0).x
              pnt.y = mMap.vect.themeCollection(currentPolygon.iThm).polygonsCollection.Item(currentPolygon.iPol).partsCollection.Item(lastPart).pointsCollection.Item(0).y
              mMap.vect.themeCollection(currentPolygon.iThm).polygonsCollection.Item(currentPolygon.iPol).partsCollection.Item(lastPart).Add(pnt)
            End If
          Else
            ' With no selected point, the same overwrite-and-close step is applied to the last
            ' part.
            Dim lastPart As Integer = mMap.vect.themeCollection(currentPolygon.iThm).polygonsCollection.Item(
                      currentPolygon.iPol).partsCollection.Count - 1
            If mMap.vect.themeCollection(currentPolygon.iThm).polygonsCollection.Item(currentPolygon.iPol).partsCollection.Item(
                      lastPart).pointsCollection.Count = 0 Then
              mMap.vect.themeCollection(currentPolygon.iThm).polygonsCollection.Item(currentPolygon.iPol).partsCollection.Item(lastPart).Add(pnt)
            Else

              Dim lastPoint As Integer = mMap.vect.themeCollection(currentPolygon.iThm).polygonsCollection.Item(currentPolygon.iPol).partsCollection.Item(
                        lastPart).pointsCollection.Count - 1
              mMap.vect.themeCollection(currentPolygon.iThm).polygonsCollection.Item(currentPolygon.iPol).partsCollection.Item(
                        lastPart).pointsCollection.Item(lastPoint).x = pnt.x
              mMap.vect.themeCollection(currentPolygon.iThm).polygonsCollection.Item(currentPolygon.iPol).partsCollection.Item(
                        lastPart).pointsCollection.Item(lastPoint).y = pnt.y
            End If

            '    Si aggiunge il primo punto per chiudere il poligono
            pnt = New XsdMap.pntType
            pnt.x = mMap.vect.themeCollection(currentPolygon.iThm).polygonsCollection.Item(currentPolygon.iPol).partsCollection.Item(lastPart).pointsCollection.Item(0).x
            pnt.y = mMap.vect.themeCollection(currentPolygon.iThm).polygonsCollection.Item(currentPolygon.iPol).partsCollection.Item(lastPart).pointsCollection.Item(0).y
            mMap.vect.themeCollection(currentPolygon.iThm).polygonsCollection.Item(currentPolygon.iPol).partsCollection.Item(lastPart).Add(pnt)
          End If
          SetVectBounds(mMap)
          mFlModMap = True
        End If


        If mView.ToolSelected = App.ToolType.NewPie Then
          '    Pie 
          Dim mNewPie As New XsdMap.pieType
          ' The pie is centred on the click in map meters, and its parameters come from the user
          ' preferences, with both angles converted from degrees to radians.
          mNewPie.point.x = coordMeters.X
          mNewPie.point.y = coordMeters.Y
          mNewPie.startAngle = DegToRad(App.gPreferences.vectorial.pie.startAngleDeg)
          mNewPie.totAngle = DegToRad(App.gPreferences.vectorial.pie.totAngleDeg)
          mNewPie.ray = App.gPreferences.vectorial.pie.ray
          mNewPie.circles = App.gPreferences.vectorial.pie.circles
          mNewPie.parts = App.gPreferences.vectorial.pie.parts
          mMap.vect.themeCollection(currentTheme.iThm).piesCollection.Add(mNewPie)
          SetVectBounds(mMap)
          mFlModMap = True
          frmMdi.SetMenuMdi(True)
          flDrawVect = True
          If mAnnotationsCurrent Is Nothing Then
            mAnnotationsCurrent = New List(Of Annotation)
          Else
            mAnnotationsCurrent.Clear()
          End If
          ' index1 is the theme and index2 the pie's position within it, unlike icons and
          ' comments, which use index1 alone.
          mAnnotationsCurrent.Add(New Annotation With {.type = AnnotationType.pie,
                .indexF = -1,
                .index1 = currentTheme.iThm,
                .index2 = mMap.vect.themeCollection(currentTheme.iThm).piesCollection.Count - 1,
                .index3 = -1,
                .index4 = -1})
          Dim menuItemSub0 = New ToolStripMenuItem
          menuItemSub0.Tag = 0
          cmnObjModifySubItem_Click(menuItemSub0, New EventArgs)
        End If
        ' Ends every vector drawing tool; of these, only the pie opens the editor.
        Exit Sub
      End If


#Region "Nuovo toponimo"

      '   Nuovo toponimo    
      If mView.ToolSelected = App.ToolType.NewToponym Then
        If IsNothing(coordGeo) = False Then
          ' Toponyms are stored in gGpxDatum degrees, so the click is converted from the map datum
          ' before RadToDeg.
          Dim coordGeoLL As GeoCoordRad = coordGeo.ConvDatum(mMapDatum, App.gGpxDatum)

          ' With no toponym file open, an unnamed one is created, marked modified and made
          ' current, so the new toponym has a file to go into.
          If IsNothing(App.gToponyms.toponymFileCollection) OrElse App.gToponyms.toponymFileCollection.Count = 0 Then
            App.gToponyms.toponymFileCollection.Add()
            App.gToponyms.toponymFileCollection(0).toponyms = New XsdToponyms.toponyms
            App.gToponyms.toponymFileCollection(0).fileNameTop = ""
            App.gToponyms.toponymFileCollection(0).flModTop = True
            App.gToponyms.currentTop = 0
          End If

          Dim newTop As New XsdToponyms.toponymType
          newTop.lat = RadToDeg(coordGeoLL.Latitude)
          newTop.lon = RadToDeg(coordGeoLL.Longitude)
          ' The name is the number returned by GetNewToponymNum for the current file.
          newTop.name = GetNewToponymNum(App.gToponyms.toponymFileCollection(App.gToponyms.currentTop).toponyms).ToString

          ' Short.MinValue from GetElevation is treated as no elevation available, and ele is then
          ' left unset.
          Dim fAltit As Short = GetElevation(coordGeoLL, App.gDirDem, App.gDemManager, App.gPreferences.demAv.priority, App.gPreferences.demAv.interpolation)
          If fAltit <> Short.MinValue Then
            newTop.ele = fAltit
          End If

          App.gToponyms.toponymFileCollection(App.gToponyms.currentTop).toponyms.toponymCollection.Add(newTop)
          App.gToponyms.toponymFileCollection(App.gToponyms.currentTop).flModTop = True

          ' The undo snapshot is taken only after the collection has changed, and the status bar
          ' then shows the updated toponym state.
          UndoRedoMemoAction()
          frmMdi.StatusBarTop()

        End If
        Exit Sub
      End If
#End Region 'NUOVO Toponimo

#Region "Nuovo waypoint"

      '   Nuovo waypoint      
      If mView.ToolSelected = App.ToolType.NewWaypoint Then
        If IsNothing(coordGeo) = False Then

          ' Waypoints follow the toponym steps: conversion to gGpxDatum, an unnamed GPX file
          ' created when none exists, a numbered name and an optional DEM elevation.
          Dim coordGeoLL As GeoCoordRad = coordGeo.ConvDatum(mMapDatum, App.gGpxDatum)

          If IsNothing(App.gGpxs.gpxFileCollection) OrElse App.gGpxs.gpxFileCollection.Count = 0 Then
            App.gGpxs.gpxFileCollection.Add()
            App.gGpxs.gpxFileCollection(0).gpxs = New XsdGpx.gpx
            App.gGpxs.gpxFileCollection(0).fileNameGpx = ""
            App.gGpxs.gpxFileCollection(0).flModGpx = True
            App.gGpxs.currentGpx = 0
          End If

          Dim newWpt As New XsdGpx.wptType
          newWpt.lat = RadToDeg(coordGeoLL.Latitude)
          newWpt.lon = RadToDeg(coordGeoLL.Longitude)
          newWpt.name = GetNewWaypointNum(App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs).ToString

          Dim fAltit As Short = GetElevation(coordGeoLL, App.gDirDem, App.gDemManager, App.gPreferences.demAv.priority, App.gPreferences.demAv.interpolation)
          If fAltit <> Short.MinValue Then
            newWpt.ele = fAltit
          End If

          App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs.wptCollection.Add(newWpt)
          ' The bounds of the current GPX are recomputed after the addition, and the file is
          ' marked modified before the undo snapshot.
          SetGpxBounds(App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs)
          App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).flModGpx = True

          UndoRedoMemoAction()
          frmMdi.StatusBarGpx()

        End If
        Exit Sub
      End If
#End Region 'NUOVO WAYPOINT

#Region "Nuovo route"

      '   Nuovo route
      If mView.ToolSelected = App.ToolType.NewRoute Then
        '    Coordinate geografiche float  
        If IsNothing(coordGeo) = False Then
          Dim coordGeoLL As GeoCoordRad = coordGeo.ConvDatum(mMapDatum, App.gGpxDatum)

          '    Aggiunge il route e il wpt se non sono presenti  
          If IsNothing(App.gGpxs.gpxFileCollection) OrElse App.gGpxs.gpxFileCollection.Count = 0 Then
            App.gGpxs.gpxFileCollection.Add()
            App.gGpxs.gpxFileCollection(0).gpxs = New XsdGpx.gpx
            App.gGpxs.gpxFileCollection(0).fileNameGpx = ""
            App.gGpxs.gpxFileCollection(0).flModGpx = True
            App.gGpxs.currentGpx = 0
          End If

          ' A new selected route is created when the file has none or none is selected. Its route
          ' points take their names from the waypoint numbering.
          If App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs.rteCollection.Count = 0 _
                        Or GetSelectedRouteNum(App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs).iRte = -1 Then
            Dim newRte As New XsdGpx.rteType
            newRte.name = GetNewRouteNum(App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs).ToString
            newRte.extensions.rteoptions.selected = True
            App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs.rteCollection.Add(newRte)
          End If


          '    Ricerca del route selezionato
          Dim selectedRoute As SelectedRoute = GetSelectedRouteNum(App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs)
          Dim newRtept As New XsdGpx.wptType
          newRtept.lat = RadToDeg(coordGeoLL.Latitude)
          newRtept.lon = RadToDeg(coordGeoLL.Longitude)
          newRtept.name = GetNewWaypointNum(App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs).ToString


          Dim fAltit As Short = GetElevation(coordGeoLL, App.gDirDem, App.gDemManager, App.gPreferences.demAv.priority, App.gPreferences.demAv.interpolation)
          If fAltit <> Short.MinValue Then
            newRtept.ele = fAltit
          End If

          newRtept.extensions.wptoptions.selected = True
          ' Route points follow the insert-after-selection rule. The selected point is deselected,
          ' the new one is inserted after it unless it is last, and the new point becomes
          ' selected. With no selected point it is appended.
          If selectedRoute.iWpt > -1 Then
            App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs.rteCollection(selectedRoute.iRte).rteptCollection(selectedRoute.iWpt).extensions.wptoptions.selected = False
            If selectedRoute.iWpt <> App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs.rteCollection(selectedRoute.iRte).rteptCollection.Count - 1 Then
              selectedRoute.iWpt += 1
              App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs.rteCollection(selectedRoute.iRte).rteptCollection.Insert(selectedRoute.iWpt, newRtept)
            Else
              App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs.rteCollection(selectedRoute.iRte).rteptCollection.Add(newRtept)
            End If
          Else
            App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs.rteCollection(selectedRoute.iRte).rteptCollection.Add(newRtept)
          End If

          SetGpxBounds(App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs)
          App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).flModGpx = True

          UndoRedoMemoAction()
          frmMdi.StatusBarGpx()

        End If
        Exit Sub
      End If
#End Region 'NUOVO ROUTE

#Region "Nuovo track"

      '   Nuovo track
      If mView.ToolSelected = App.ToolType.NewTrack Then
        '    Coordinate geografiche float  
        If IsNothing(coordGeo) = False Then
          Dim coordGeoLL As GeoCoordRad = coordGeo.ConvDatum(mMapDatum, App.gGpxDatum)

          '    Aggiunge il track se non è presente  
          If IsNothing(App.gGpxs.gpxFileCollection) OrElse App.gGpxs.gpxFileCollection.Count = 0 Then
            App.gGpxs.gpxFileCollection.Add()
            App.gGpxs.gpxFileCollection(0).gpxs = New XsdGpx.gpx
            App.gGpxs.gpxFileCollection(0).fileNameGpx = ""
            App.gGpxs.gpxFileCollection(0).flModGpx = True
            App.gGpxs.currentGpx = 0
          End If

          If App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs.trkCollection.Count = 0 _
                        Or GetSelectedTrackNum(App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs).iTrk = -1 Then
            Dim newTrk As New XsdGpx.trkType
            newTrk.name = GetNewTrackNum(App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs).ToString
            newTrk.extensions.trkoptions.selected = True
            App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs.trkCollection.Add(newTrk)
          End If


          '    Ricerca del track selezionato
          Dim selectedTrack As SelectedTrack = GetSelectedTrackNum(App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs)

          '    Controlla se esiste almeno un trkseg o lo aggiunge alla selectedTrack
          If App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs.trkCollection(selectedTrack.iTrk).trksegCollection.Count = 0 Then
            ' A selected track with no segment gets one, and iSeg is set to 0 so the code below
            ' indexes it.
            Dim newTrkseg As New XsdGpx.trksegType
            App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs.trkCollection(selectedTrack.iTrk).trksegCollection.Add(newTrkseg)
            selectedTrack.iSeg = 0
          End If

          ' Track points carry no name, unlike route points.
          Dim newTrkpt As New XsdGpx.wptType
          newTrkpt.lat = RadToDeg(coordGeoLL.Latitude)
          newTrkpt.lon = RadToDeg(coordGeoLL.Longitude)

          Dim fAltit As Short = GetElevation(coordGeoLL, App.gDirDem, App.gDemManager, App.gPreferences.demAv.priority, App.gPreferences.demAv.interpolation)
          If fAltit <> Short.MinValue Then
            newTrkpt.ele = fAltit
          End If


          newTrkpt.extensions.wptoptions.selected = True
          ' The point is inserted after the selected point of the selected segment. When that
          ' point ends the last segment, or nothing is selected, the point is appended to the last
          ' segment.
          If selectedTrack.iSeg > -1 AndAlso selectedTrack.iPnt > -1 Then
            App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs.trkCollection(selectedTrack.iTrk).trksegCollection(selectedTrack.iSeg).trkptCollection(selectedTrack.iPnt).extensions.wptoptions.selected = False
            If selectedTrack.iSeg <> App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs.trkCollection(selectedTrack.iTrk).trksegCollection.Count - 1 _
                        OrElse selectedTrack.iPnt <> App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs.trkCollection(selectedTrack.iTrk).trksegCollection(
                        selectedTrack.iSeg).trkptCollection.Count - 1 Then
              selectedTrack.iPnt += 1
              App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs.trkCollection(selectedTrack.iTrk).trksegCollection(selectedTrack.iSeg).trkptCollection.Insert(
                        selectedTrack.iPnt, newTrkpt)
            Else
              Dim lastTrkseg As Integer = App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs.trkCollection(selectedTrack.iTrk).trksegCollection.Count - 1
              App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs.trkCollection(selectedTrack.iTrk).trksegCollection(lastTrkseg).trkptCollection.Add(newTrkpt)
            End If
          Else
            Dim lastTrkseg As Integer = App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs.trkCollection(selectedTrack.iTrk).trksegCollection.Count - 1
            App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs.trkCollection(selectedTrack.iTrk).trksegCollection(lastTrkseg).trkptCollection.Add(newTrkpt)
          End If

          SetGpxBounds(App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs)
          App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).flModGpx = True

          UndoRedoMemoAction()
          frmMdi.StatusBarGpx()

        End If

        Exit Sub
      End If
#End Region 'NUOVO trackk

      '   Misura distanza       
      If mView.ToolSelected = App.ToolType.Distance AndAlso IsNothing(coordGeo) = False Then

        ' Distance tool: mDistPoints and mDistSegments are created together on the first click.
        ' mDistancePartial is reset on every click, while mDistanceTotal keeps adding each leg.
        If IsNothing(mDistPoints) Then
          mDistPoints = New List(Of DistPoint)
          mDistSegments = New List(Of DistPoint)
        End If
        mDistancePartial = 0

        Dim dist As Double = 0
        Dim azim As Double = 0
        ' Leg length and azimuth run from the last entry of mDistPoints, which is the previous
        ' click because the sampling loop below ends on the clicked point.
        If mDistPoints.Count >= 1 Then
          dist = OrthodromicDistance(mDistPoints(mDistPoints.Count - 1).Point, coordGeo, mMapDatum)
          azim = ComputeAzimuth(mDistPoints(mDistPoints.Count - 1).Point, coordGeo, mMapDatum)
          mDistanceTotal += dist
        End If
        Dim ele As Short = GetElevation(coordGeo, App.gDirDem, App.gDemManager, App.gPreferences.demAv.priority, App.gPreferences.demAv.interpolation)

        '   Se distanza <= 50 km?
        If mDistPoints.Count >= 1 AndAlso dist <= 50000 _
              AndAlso ele <> Short.MinValue AndAlso mDistPoints(mDistPoints.Count - 1).Ele <> Short.MinValue Then
          ' A line-of-sight profile is sampled only for legs up to 50000 and only when both ends
          ' have DEM elevation. The sample count is dist / 30 rounded up, so a leg of 100 gives 4
          ' samples, the last one placed exactly on the click.
          Dim cntDistCoo As Integer = Math.Ceiling(dist / 30)
          Dim coo As GeoCoordRad = mDistPoints(mDistPoints.Count - 1).Point
          ' The starting altitude is the previous point's elevation plus 1.7. slopepPoint tracks
          ' the steepest slope seen so far and starts at Double.MinValue, so the first sample
          ' counts as visible.
          Dim alt As Double = mDistPoints(mDistPoints.Count - 1).Ele + 1.7
          Dim slopepPoint As Double = Double.MinValue
          Dim distv As Double

          For k As Integer = 0 To cntDistCoo - 1
            If k = cntDistCoo - 1 Then
              distv = dist
            Else
              ' Intermediate samples lie at multiples of cPosImageXIncrNor along the azimuth,
              ' computed with ComputeDestination; the final sample uses the click itself.
              distv = (k + 1) * cPosImageXIncrNor
            End If
            Dim c As GeoCoordRad
            If k = cntDistCoo - 1 Then
              c = coordGeo
            Else
              c = ComputeDestination(coo, azim, distv, mMapDatum)
            End If

            Dim eleC As Short
            Dim s As Double

            '    Per ogni punto la pendenza curva
            eleC = GetElevation(c, App.gDirDem, App.gDemManager, App.gPreferences.demAv.priority, App.gPreferences.demAv.interpolation)
            ' The sample's elevation is lowered by 8 before the slope test.
            s = eleC - 8

            '    Se considera la curvatura
            If App.gPreferences.distance.considerCurvature Then
              Dim crv As Double
              ' The curvature drop grows with the square of the distance. Example: distv 10000
              ' gives 100000000 / 12742000 ≈ 7.85, reduced to about 6.83 when refraction is also
              ' on.
              crv = (distv * distv) / 12742000
              If App.gPreferences.distance.considerRefraction Then crv *= 0.87
              s -= crv
            End If
            ' A sample counts as visible when its slope from the start is not below any earlier
            ' slope, and it then becomes the new horizon. The verdict is written to the entry that
            ' is last before the sample is added, which is the preceding sample, while the sample
            ' itself is added as NotApplicable.
            Dim slope As Double = Math.Atan2(s - alt, distv)
            Dim flVisible As Boolean = slope >= slopepPoint
            If flVisible Then
              slopepPoint = slope
            End If
            mDistPoints(mDistPoints.Count - 1).Visible = If(flVisible, VisibleType.Visible, VisibleType.NotVisible)

            Dim dpnt As New DistPoint
            dpnt.Point = c
            dpnt.Ele = eleC
            dpnt.Visible = VisibleType.NotApplicable
            mDistPoints.Add(dpnt)
          Next
        Else
          ' For long legs, or when elevation is missing, only the clicked point is stored.
          Dim dpnt As New DistPoint
          dpnt.Point = coordGeo
          dpnt.Ele = ele
          dpnt.Visible = VisibleType.NotApplicable
          mDistPoints.Add(dpnt)
        End If
        ' mDistSegments receives exactly one entry per click, so it holds the leg vertices while
        ' mDistPoints also holds the profile samples.
        Dim dSegment As New DistPoint
        dSegment.Point = coordGeo
        dSegment.Ele = ele
        dSegment.Visible = VisibleType.NotApplicable
        mDistSegments.Add(dSegment)

        Exit Sub
      End If


#Region "Calcolo area"

      '  Calcolo area  
      If mView.ToolSelected = App.ToolType.Area AndAlso IsNothing(coordGeo) = False Then

        ' The first click adds the starting point twice at local origin (0, 0), so the list is
        ' closed from the start, with the first point also last.
        If IsNothing(mAreaPoints) Then
          mAreaPoints = New List(Of AreaPoint)
          Dim mAreaPoint As New AreaPoint
          mAreaPoint.Point = coordGeo
          mAreaPoint.CartMeters = New CartMeters(0, 0, 0)
          mAreaPoints.Add(mAreaPoint)
          mAreaPoints.Add(mAreaPoint)
        Else

          '   Distanza in metri dal primo punto
          Dim dst As Double = OrthodromicDistance(mAreaPoints(0).Point, coordGeo, mMapDatum)

          '   Angolo dal primo punto
          Dim az As Double = ComputeAzimuth(mAreaPoints(0).Point, coordGeo, mMapDatum)
          Dim mAreaPoint As New AreaPoint
          mAreaPoint.Point = coordGeo
          ' Later points get local plane coordinates from the distance and azimuth measured from
          ' the first point: x = d·cos(az), y = d·sin(az). Example: 100 at azimuth 0 gives (100,
          ' 0), and at π/2 it gives (0, 100). Inserting before the last entry keeps the closing
          ' copy at the end: A, A plus B gives A, B, A, then C gives A, B, C, A.
          mAreaPoint.CartMeters = New CartMeters(dst * Math.Cos(az), dst * Math.Sin(az), 0)

          '   Inserisce il punto prima dell'ultimo
          mAreaPoints.Insert(mAreaPoints.Count - 1, mAreaPoint)


          ' From the second click on there are at least three entries. The area is recomputed over
          ' the whole closed list on each click, so mAreaTotal covers every clicked point.
          If mAreaPoints.Count >= 3 Then
            Dim pnt(mAreaPoints.Count - 1) As CartMeters
            For idx = 0 To mAreaPoints.Count - 1
              pnt(idx) = mAreaPoints(idx).CartMeters
            Next
            mAreaTotal = Functions2D.ComputePolygonArea(pnt)
          End If

        End If
        Exit Sub
      End If
#End Region 'CALCOLO AREA


      '   Route
      If mView.ToolSelected = App.ToolType.RoutingPoint AndAlso IsNothing(coordGeo) = False Then
        ' Routing points are shared on frmMdi, converted to gStdDatum and appended in click order.
        If IsNothing(frmMdi.mCooRouting) Then
          frmMdi.mCooRouting = New List(Of GeoCoordRad)
        End If
        Dim coordGeoLL As GeoCoordRad = coordGeo.ConvDatum(mMapDatum, App.gStdDatum)
        frmMdi.mCooRouting.Add(coordGeoLL)
        Exit Sub
      End If

    Catch ex As Exception
      ' Any exception in the handler is reported through App.FatalError, and End then stops the
      ' application.
      App.FatalError(New ErrorMessage(ex))
      End
    Finally
      ' Runs after each Exit Sub above and passes the flags that the chosen branch set.
      DrawLayers(picImage, flDrawArea, flDrawVect, flDrawPoints, flDrawGpx, flDrawToponyms, flDrawTiling, flDrawCoo)
    End Try

  End Sub

#End Region

End Class
