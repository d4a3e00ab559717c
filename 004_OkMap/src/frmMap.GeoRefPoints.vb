' Handlers for editing a map's georeference points, each holding a pixel position (x, y) and a
' longitude/latitude. The combo cboPoint lists 1-based point numbers, and its text minus one
' indexes mMap.gref.grefpntCollection. The nudge and snap buttons change the selected point's
' pixel position and then redraw. Before the selection changes or a point is added,
' CntCoordinateSet validates the coordinate control and stores its longitude/latitude in the
' current point. VisGeoRefCoord then loads the new point into the label and control, MakePointVis
' scrolls it into view, and DrawLayers rebuilds the flagged layer bitmaps and composites them over
' the map.
Option Strict Off
Option Explicit On
Imports Cartography
Imports System.Data.SQLite
Imports WeifenLuo.WinFormsUI.Docking
Imports System.Math
Imports Cartography.BitUtility
Imports Cartography.Astronomy
Imports Cartography.Calculator
Imports Cartography.BitUtility.Geodesy
Imports Cartography.Cmap
Imports Cartography.Calculator.GeoTagged
Imports Cartography.XsdMap
Imports System.Environment
Imports System.Drawing.Imaging
Imports WinForm.ShapeFactory
Imports Cartography.BitUtility.MgrsUtmUps
Imports FreeImageAPI
Imports Microsoft.Web.WebView2.Core

Partial Public Class frmMap
  Inherits DockContent

  ''' <summary>
  ''' Moves the selected point one pixel to the right and shows the new position in lblXYcoord. The
  ''' combo holds 1-based numbers, so text "3" addresses index 2. Any exception is reported through
  ''' App.FatalError and End then ends the application.
  ''' </summary>
  Private Sub cmdPointRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPointRight.Click

    Try

      If Not IsNothing(mMap.gref) And cboPoint.Text <> "" Then

        Dim lRcrd As Integer = CInt(cboPoint.Text) - 1
        mMap.gref.grefpntCollection(lRcrd).x = mMap.gref.grefpntCollection(lRcrd).x + 1
        lblXYcoord.Text = mMap.gref.grefpntCollection(lRcrd).x.ToString & " x " & mMap.gref.grefpntCollection(lRcrd).y.ToString

      End If

    Catch ex As Exception

      App.FatalError(New WinForm.ErrorMessage(ex))
      End

    Finally

      ' Only the sixth flag, lFlagDrawLayersOts, is set, so only that layer bitmap is rebuilt.
      ' Every cached layer is still composited again over the map.
      DrawLayers(picImage, False, False, False, False, False, True, False)
      Cursor = Cursors.Default

    End Try

  End Sub

  ''' <summary>
  ''' Adds one to y, which moves the point down because pixel rows are counted from the top;
  ''' cmdPointTopLeft sets y to 0.
  ''' </summary>
  Private Sub cmdPointDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPointDown.Click

    Try

      If Not IsNothing(mMap.gref) And cboPoint.Text <> "" Then

        Dim lRcrd As Integer = CInt(cboPoint.Text) - 1
        mMap.gref.grefpntCollection(lRcrd).y = mMap.gref.grefpntCollection(lRcrd).y + 1
        lblXYcoord.Text = mMap.gref.grefpntCollection(lRcrd).x.ToString & " x " & mMap.gref.grefpntCollection(lRcrd).y.ToString

      End If

    Catch ex As Exception

      App.FatalError(New WinForm.ErrorMessage(ex))
      End

    Finally

      DrawLayers(picImage, False, False, False, False, False, True, False)
      Cursor = Cursors.Default

    End Try

  End Sub

  ''' <summary>
  ''' Moves the selected point one pixel to the left; x can go below zero because nothing here
  ''' bounds it.
  ''' </summary>
  Private Sub cmdPointLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPointLeft.Click

    Try

      If Not IsNothing(mMap.gref) And cboPoint.Text <> "" Then

        Dim lRcrd As Integer = CInt(cboPoint.Text) - 1
        mMap.gref.grefpntCollection(lRcrd).x = mMap.gref.grefpntCollection(lRcrd).x - 1
        lblXYcoord.Text = mMap.gref.grefpntCollection(lRcrd).x.ToString & " x " & mMap.gref.grefpntCollection(lRcrd).y.ToString

      End If

    Catch ex As Exception

      App.FatalError(New WinForm.ErrorMessage(ex))
      End

    Finally

      DrawLayers(picImage, False, False, False, False, False, True, False)
      Cursor = Cursors.Default

    End Try

  End Sub

  ''' <summary>
  ''' Snaps the selected point to the image origin, (0, 0).
  ''' </summary>
  Private Sub cmdPointTopLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPointTopLeft.Click

    Try

      If Not IsNothing(mMap.gref) And cboPoint.Text <> "" Then

        Dim lRcrd As Integer = CInt(cboPoint.Text) - 1
        mMap.gref.grefpntCollection(lRcrd).x = 0
        mMap.gref.grefpntCollection(lRcrd).y = 0
        lblXYcoord.Text = mMap.gref.grefpntCollection(lRcrd).x.ToString & " x " & mMap.gref.grefpntCollection(lRcrd).y.ToString

      End If

    Catch ex As Exception

      App.FatalError(New WinForm.ErrorMessage(ex))
      End

    Finally

      DrawLayers(picImage, False, False, False, False, False, True, False)
      Cursor = Cursors.Default

    End Try

  End Sub

  ''' <summary>
  ''' Snaps to the top-right corner. x is set to the full map width, not width minus one.
  ''' </summary>
  Private Sub cmdPointTopRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPointTopRight.Click

    Try

      If Not IsNothing(mMap.gref) And cboPoint.Text <> "" Then

        Dim lRcrd As Integer = CInt(cboPoint.Text) - 1
        mMap.gref.grefpntCollection(lRcrd).x = mMap.size.width
        mMap.gref.grefpntCollection(lRcrd).y = 0
        lblXYcoord.Text = mMap.gref.grefpntCollection(lRcrd).x.ToString & " x " & mMap.gref.grefpntCollection(lRcrd).y.ToString

      End If

    Catch ex As Exception

      App.FatalError(New WinForm.ErrorMessage(ex))
      End

    Finally

      DrawLayers(picImage, False, False, False, False, False, True, False)
      Cursor = Cursors.Default

    End Try

  End Sub

  ''' <summary>
  ''' Snaps to the bottom-right corner, using the full map width and height as x and y.
  ''' </summary>
  Private Sub cmdPointBottomRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPointBottomRight.Click

    Try

      If Not IsNothing(mMap.gref) And cboPoint.Text <> "" Then

        Dim lRcrd As Integer = CInt(cboPoint.Text) - 1
        mMap.gref.grefpntCollection(lRcrd).x = mMap.size.width
        mMap.gref.grefpntCollection(lRcrd).y = mMap.size.height
        lblXYcoord.Text = mMap.gref.grefpntCollection(lRcrd).x.ToString & " x " & mMap.gref.grefpntCollection(lRcrd).y.ToString

      End If

    Catch ex As Exception

      App.FatalError(New WinForm.ErrorMessage(ex))
      End

    Finally

      DrawLayers(picImage, False, False, False, False, False, True, False)
      Cursor = Cursors.Default

    End Try

  End Sub

  ''' <summary>
  ''' Snaps to the bottom-left corner: x is 0 and y is the map height.
  ''' </summary>
  Private Sub cmPointBottomLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmPointBottomLeft.Click

    Try

      If Not IsNothing(mMap.gref) And cboPoint.Text <> "" Then

        Dim lRcrd As Integer = CInt(cboPoint.Text) - 1
        mMap.gref.grefpntCollection(lRcrd).x = 0
        mMap.gref.grefpntCollection(lRcrd).y = mMap.size.height
        lblXYcoord.Text = mMap.gref.grefpntCollection(lRcrd).x.ToString & " x " & mMap.gref.grefpntCollection(lRcrd).y.ToString

      End If

    Catch ex As Exception

      App.FatalError(New WinForm.ErrorMessage(ex))
      End

    Finally

      DrawLayers(picImage, False, False, False, False, False, True, False)
      Cursor = Cursors.Default

    End Try

  End Sub

  Private Sub cmdPointCenter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPointCenter.Click

    Try

      If Not IsNothing(mMap.gref) And cboPoint.Text <> "" Then

        Dim lRcrd As Integer = CInt(cboPoint.Text) - 1
        ' The / operator gives a Double, and CType to Integer rounds halves to even. A width of
        ' 1001 gives 500.5, which becomes 500; a width of 1003 gives 501.5, which becomes 502.
        mMap.gref.grefpntCollection(lRcrd).x = CType(mMap.size.width / 2, Integer)
        mMap.gref.grefpntCollection(lRcrd).y = CType(mMap.size.height / 2, Integer)
        lblXYcoord.Text = mMap.gref.grefpntCollection(lRcrd).x.ToString & " x " & mMap.gref.grefpntCollection(lRcrd).y.ToString

      End If

    Catch ex As Exception

      App.FatalError(New WinForm.ErrorMessage(ex))
      End

    Finally

      DrawLayers(picImage, False, False, False, False, False, True, False)
      Cursor = Cursors.Default

    End Try

  End Sub

  ''' <summary>
  ''' If the coordinate control fails validation, it gets focus and no point is added. Otherwise the
  ''' current point's longitude/latitude are saved first, before ResetAll clears the control.
  ''' </summary>
  Private Sub cmdAddPoint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddPoint.Click

    Try

      If Not cntCoordinate.ValidateFields(cntCoordinate.TabSelected) Then cntCoordinate.Focus() : Exit Sub

      CntCoordinateSet()

      Dim lCountRcrd As Integer
      ' The count is read before Add, so the new point's number is count + 1. With two points, the
      ' new one is listed and selected as "3".
      If IsNothing(mMap.gref.grefpntCollection) Then lCountRcrd = 0 Else lCountRcrd = CType(mMap.gref.grefpntCollection.Count, Integer)

      cntCoordinate.ResetAll()

      ' A new point starts at pixel (0, 0) with longitude and latitude 0. The user then positions
      ' it with the nudge buttons and the coordinate control.
      Dim lGrefPnt As New XsdMap.grefpntType
      lGrefPnt.x = 0
      lGrefPnt.y = 0
      lGrefPnt.lon = 0
      lGrefPnt.lat = 0
      mMap.gref.grefpntCollection.Add(lGrefPnt)
      cboPoint.Items.Add(CStr(lCountRcrd + 1))
      cboPoint.Text = lCountRcrd + 1

      ' VisGeoRefCoord resets the control again, which is why the zone saved by CntCoordinateSet
      ' is restored after it.
      VisGeoRefCoord()

      'set again the map default zone UTM
      If Not IsNothing(mDefZoneUTM) Then cntCoordinate.ZoneUTM = mDefZoneUTM
      If mDefNSUTM <> Nothing Then cntCoordinate.ZoneNSUTM = mDefNSUTM

    Catch ex As Exception

      App.FatalError(New WinForm.ErrorMessage(ex))
      End

    Finally

      DrawLayers(picImage, False, False, False, False, False, True, False)

    End Try

  End Sub

  ''' <summary>
  ''' Removes the selected point. The combo then drops its highest number, not the selected one, so
  ''' the numbers stay 1..n. With points 1–3, removing 2 deletes item "3", and the former point 3
  ''' becomes number 2.
  ''' </summary>
  Private Sub cmdRemovePoint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemovePoint.Click

    Try

      If IsNothing(mMap.gref.grefpntCollection) Then Exit Sub

      If cboPoint.Text = "" Then Exit Sub

      Dim lRcrd As Integer = CInt(cboPoint.Text) - 1

      mMap.gref.grefpntCollection.RemoveAt(lRcrd)
      cboPoint.Items.Remove(CStr(mMap.gref.grefpntCollection.Count + 1))
      ' If the combo text is empty after removal and points remain, the last point is selected.
      If cboPoint.Text = "" AndAlso mMap.gref.grefpntCollection.Count > 0 Then cboPoint.Text = mMap.gref.grefpntCollection.Count.ToString

      ' With no points left the collection becomes Nothing. VisGeoRefCoord and MakePointVis test
      ' for that and exit early.
      If cboPoint.Text = "" Then mMap.gref.grefpntCollection = Nothing

      VisGeoRefCoord()
      MakePointVis()

    Catch ex As Exception

      App.FatalError(New WinForm.ErrorMessage(ex))
      End

    Finally

      DrawLayers(picImage, False, False, False, False, False, True, False)

    End Try

  End Sub

  ''' <summary>
  ''' Before the user opens the list to pick another point, the control's values are validated and
  ''' written into the current point so that pending edits stay with it.
  ''' </summary>
  Private Sub cboPoint_MouseDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPoint.MouseDown

    Try

      If Not cntCoordinate.ValidateFields(cntCoordinate.TabSelected) Then cntCoordinate.Focus() : Exit Sub

      CntCoordinateSet()

    Catch ex As Exception

      App.FatalError(New WinForm.ErrorMessage(ex))
      End

    End Try

  End Sub

  ''' <summary>
  ''' Shows the newly chosen point in the label and control, scrolls it into view and redraws.
  ''' </summary>
  Private Sub cboPoint_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPoint.SelectedIndexChanged

    Try

      VisGeoRefCoord()
      MakePointVis()
      DrawLayers(picImage, False, False, False, False, False, True, False)

    Catch ex As Exception

      App.FatalError(New WinForm.ErrorMessage(ex))
      End

    End Try

  End Sub

  ''' <summary>
  ''' Scrolls the picture so the selected point sits in the middle of the visible area.
  ''' </summary>
  Private Sub MakePointVis()

    Try

      ' Position the Point in the center

      If IsNothing(mMap.gref) Then Exit Sub
      If IsNothing(mMap.gref.grefpntCollection) Then Exit Sub
      If mMap.gref.grefpntCollection.Count = 0 Then Exit Sub
      If cboPoint.Text = "" Then Exit Sub

      Dim lRcrd As Integer = CInt(cboPoint.Text) - 1
      If IsNothing(mMap.gref.grefpntCollection(lRcrd)) Then Exit Sub

      ' A point whose x or y is Integer.MinValue has no pixel position to scroll to, so it is
      ' skipped.
      If (mMap.gref.grefpntCollection(lRcrd).x = Integer.MinValue) Or (mMap.gref.grefpntCollection(lRcrd).y = Integer.MinValue) Then
        Exit Sub
      End If

      ' The pixel position is scaled by the zoom factor and half the viewport is subtracted. For x
      ' = 400, mZoomFact = 2 and a width of 600, lX = 800 − 300 = 500.
      Dim lX As Integer = CType((mMap.gref.grefpntCollection(lRcrd).x * mZoomFact) - (picImage.Size.Width / 2), Integer)
      Dim lY As Integer = CType((mMap.gref.grefpntCollection(lRcrd).y * mZoomFact) - (picImage.Size.Height / 2), Integer)

      Dim lpoint As New Point(lX, lY)

      ' The raw offset goes through MapScrollBounds together with mRastMapSizePix before it
      ' becomes the scroll position.
      picImage.ScrollPosition = MapScrollBounds(lpoint, mRastMapSizePix)

    Catch ex As Exception

      App.FatalError(New WinForm.ErrorMessage(ex))
      End

    End Try

  End Sub

  ''' <summary>
  ''' Writes the control's longitude/latitude into the selected point. Double.MinValue in either
  ''' field means the control holds no coordinate, so nothing is stored.
  ''' </summary>
  Private Sub CntCoordinateSet()

    Try

      If (cntCoordinate.LongitudeDeg = Double.MinValue) Or (cntCoordinate.LatitudeDeg = Double.MinValue) Then Exit Sub

      If cboPoint.Text = "" Then cntCoordinate.ResetAll() : Exit Sub

      ' Remembers the UTM zone and hemisphere so cmdAddPoint can put them back after the control
      ' is reset.
      mDefZoneUTM = cntCoordinate.ZoneUTM
      mDefNSUTM = cntCoordinate.ZoneNSUTM

      Dim ldRcrd As Integer = CInt(cboPoint.Text) - 1
      mMap.gref.grefpntCollection(ldRcrd).lon = cntCoordinate.LongitudeDeg
      mMap.gref.grefpntCollection(ldRcrd).lat = cntCoordinate.LatitudeDeg

    Catch ex As Exception

      App.FatalError(New WinForm.ErrorMessage(ex))
      End

    End Try

  End Sub

  ''' <summary>
  ''' The label and control are cleared first, so every early exit below leaves them blank rather
  ''' than showing the previous point.
  ''' </summary>
  Private Sub VisGeoRefCoord()

    Try

      lblXYcoord.Text = ""
      cntCoordinate.ResetAll()

      If IsNothing(mMap.gref) Then Exit Sub
      If IsNothing(mMap.gref.grefpntCollection) Then Exit Sub
      If mMap.gref.grefpntCollection.Count = 0 Then Exit Sub
      If cboPoint.Text = "" Then Exit Sub

      Dim lRcrd As Integer = CInt(cboPoint.Text) - 1
      ' Guards against a combo number beyond the collection, for example when the collection has
      ' just shrunk.
      If lRcrd > mMap.gref.grefpntCollection.Count - 1 Then Exit Sub

      ' The pixel label is filled only when both x and y hold a position other than
      ' Integer.MinValue. Longitude and latitude are loaded in either case.
      If (mMap.gref.grefpntCollection(lRcrd).x <> Integer.MinValue) And (mMap.gref.grefpntCollection(lRcrd).y <> Integer.MinValue) Then
        lblXYcoord.Text = mMap.gref.grefpntCollection(lRcrd).x.ToString & " x " & mMap.gref.grefpntCollection(lRcrd).y.ToString
      End If

      cntCoordinate.LongitudeDeg = mMap.gref.grefpntCollection(lRcrd).lon
      cntCoordinate.LatitudeDeg = mMap.gref.grefpntCollection(lRcrd).lat

      ' PerformConversions runs only after both longitude and latitude are in place on the
      ' control.
      cntCoordinate.PerformConversions(0)

    Catch ex As Exception

      App.FatalError(New WinForm.ErrorMessage(ex))
      End

    End Try

  End Sub

  ''' <summary>
  ''' Each flag selects one layer bitmap to rebuild. Layers not flagged are still composited from
  ''' their last bitmaps.
  ''' </summary>
  Friend Sub DrawLayers(ByVal lPicImage As WinForm.PictureBoxPlus,
                        ByVal lFlagDrawLayersGrd As Boolean,
                        ByVal lFlagDrawLayersVct As Boolean,
                        ByVal lFlagDrawLayersTop As Boolean,
                        ByVal lFlagDrawLayersPho As Boolean,
                        ByVal lFlagDrawLayersGpx As Boolean,
                        ByVal lFlagDrawLayersOts As Boolean,
                        ByVal lFlagDrawLayersNav As Boolean)

    Try

      ' With every flag false, nothing is rebuilt, composited or invalidated.
      If Not lFlagDrawLayersGrd AndAlso Not lFlagDrawLayersVct AndAlso
         Not lFlagDrawLayersTop AndAlso Not lFlagDrawLayersPho AndAlso
         Not lFlagDrawLayersGpx AndAlso Not lFlagDrawLayersOts AndAlso
         Not lFlagDrawLayersNav Then

        Exit Sub

      End If

      ' A map that follows the position moves before any layer is drawn, and then every layer is
      ' drawn at its new place, as when the map is moved by hand.
      If lFlagDrawLayersNav AndAlso mView.CenterMapOnNavChecked AndAlso gNavigation.active <> GPSComm.ActiveType.NoActive AndAlso gNavigation.coordinate IsNot Nothing Then
        ' Following the GPS position shifts the map, so every other layer is forced to rebuild at
        ' the new place.
        CenterMap(gNavigation.coordinate, False)
        lFlagDrawLayersGrd = True : lFlagDrawLayersVct = True : lFlagDrawLayersTop = True : lFlagDrawLayersPho = True : lFlagDrawLayersGpx = True : lFlagDrawLayersOts = True
      End If

      If lFlagDrawLayersGrd Then DrawLayersGrd(lPicImage)
      If lFlagDrawLayersVct Then DrawLayersVct(lPicImage)
      If lFlagDrawLayersTop Then DrawLayersTop(lPicImage)
      If lFlagDrawLayersPho Then DrawLayersPho(lPicImage)
      If lFlagDrawLayersGpx Then DrawLayersGpx(lPicImage)
      If lFlagDrawLayersOts Then DrawLayersOts(lPicImage)
      If lFlagDrawLayersNav Then DrawLayersNav(lPicImage)

      ' DrawMap draws the base map into the buffer, and the cached bitmaps are layered over it
      ' from (0, 0). The drawing order differs from the rebuild order: navigation is drawn before
      ' GPX and the Ots layer, so those two cover it.
      DrawMap(lPicImage)

      If Not mBmpGrd Is Nothing Then lPicImage.BufferedGraphics.Graphics.DrawImage(mBmpGrd, 0, 0)
      If Not mBmpVct Is Nothing Then lPicImage.BufferedGraphics.Graphics.DrawImage(mBmpVct, 0, 0)
      If Not mBmpTop Is Nothing Then lPicImage.BufferedGraphics.Graphics.DrawImage(mBmpTop, 0, 0)
      If Not mBmpPho Is Nothing Then lPicImage.BufferedGraphics.Graphics.DrawImage(mBmpPho, 0, 0)
      If Not mBmpNav Is Nothing Then lPicImage.BufferedGraphics.Graphics.DrawImage(mBmpNav, 0, 0)
      If Not mBmpGpx Is Nothing Then lPicImage.BufferedGraphics.Graphics.DrawImage(mBmpGpx, 0, 0)
      If Not mBmpOts Is Nothing Then lPicImage.BufferedGraphics.Graphics.DrawImage(mBmpOts, 0, 0)

      ' Invalidate makes the picture box repaint from the updated buffer.
      lPicImage.Invalidate()

    Catch ex As Exception

      App.FatalError(New WinForm.ErrorMessage(ex))
      End

    End Try

  End Sub


End Class
